<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EWFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EWFrm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.FactorTxt = New System.Windows.Forms.TextBox
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.SaveBt = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Size Factor"
        '
        'FactorTxt
        '
        Me.FactorTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FactorTxt.Location = New System.Drawing.Point(100, 9)
        Me.FactorTxt.Name = "FactorTxt"
        Me.FactorTxt.Size = New System.Drawing.Size(80, 20)
        Me.FactorTxt.TabIndex = 1
        Me.FactorTxt.Text = "2"
        '
        'SavePath
        '
        Me.SavePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SavePath.Location = New System.Drawing.Point(9, 38)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.ReadOnly = True
        Me.SavePath.Size = New System.Drawing.Size(180, 20)
        Me.SavePath.TabIndex = 2
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(195, 37)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(101, 22)
        Me.SaveBt.TabIndex = 3
        Me.SaveBt.Text = "Save As"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'EWFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 68)
        Me.Controls.Add(Me.SaveBt)
        Me.Controls.Add(Me.SavePath)
        Me.Controls.Add(Me.FactorTxt)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EWFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enlarge Your World"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FactorTxt As System.Windows.Forms.TextBox
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
End Class
