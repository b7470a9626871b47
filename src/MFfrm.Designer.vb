<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MFfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MFfrm))
        Me.FindBt = New System.Windows.Forms.Button
        Me.Modeltxt = New System.Windows.Forms.TextBox
        Me.ModelPathTxt = New System.Windows.Forms.TextBox
        Me.Group1 = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Group2 = New System.Windows.Forms.GroupBox
        Me.MyLbl1 = New System.Windows.Forms.Label
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FindBt
        '
        Me.FindBt.Location = New System.Drawing.Point(324, 17)
        Me.FindBt.Name = "FindBt"
        Me.FindBt.Size = New System.Drawing.Size(74, 20)
        Me.FindBt.TabIndex = 0
        Me.FindBt.Text = "Find"
        Me.FindBt.UseVisualStyleBackColor = True
        '
        'Modeltxt
        '
        Me.Modeltxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Modeltxt.Location = New System.Drawing.Point(8, 17)
        Me.Modeltxt.Name = "Modeltxt"
        Me.Modeltxt.Size = New System.Drawing.Size(310, 20)
        Me.Modeltxt.TabIndex = 1
        '
        'ModelPathTxt
        '
        Me.ModelPathTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ModelPathTxt.Location = New System.Drawing.Point(6, 16)
        Me.ModelPathTxt.Name = "ModelPathTxt"
        Me.ModelPathTxt.Size = New System.Drawing.Size(392, 20)
        Me.ModelPathTxt.TabIndex = 3
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.ListBox1)
        Me.Group1.Controls.Add(Me.Modeltxt)
        Me.Group1.Controls.Add(Me.FindBt)
        Me.Group1.Location = New System.Drawing.Point(7, 5)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(404, 197)
        Me.Group1.TabIndex = 5
        Me.Group1.TabStop = False
        Me.Group1.Text = "Model Name To Find"
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(8, 43)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(390, 145)
        Me.ListBox1.TabIndex = 8
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.ModelPathTxt)
        Me.Group2.Location = New System.Drawing.Point(7, 205)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(404, 48)
        Me.Group2.TabIndex = 6
        Me.Group2.TabStop = False
        Me.Group2.Text = "Model Path"
        '
        'MyLbl1
        '
        Me.MyLbl1.AutoSize = True
        Me.MyLbl1.Location = New System.Drawing.Point(4, 256)
        Me.MyLbl1.Name = "MyLbl1"
        Me.MyLbl1.Size = New System.Drawing.Size(83, 13)
        Me.MyLbl1.TabIndex = 7
        Me.MyLbl1.Text = "*Note Not 100%"
        '
        'MFfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 274)
        Me.Controls.Add(Me.MyLbl1)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MFfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "V.1.1"
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FindBt As System.Windows.Forms.Button
    Friend WithEvents Modeltxt As System.Windows.Forms.TextBox
    Friend WithEvents ModelPathTxt As System.Windows.Forms.TextBox
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents MyLbl1 As System.Windows.Forms.Label
End Class
