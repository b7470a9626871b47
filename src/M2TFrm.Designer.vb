<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M2TFrm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M2TFrm))
        Me.myFD = New System.Windows.Forms.OpenFileDialog
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MainGroup = New System.Windows.Forms.GroupBox
        Me.LoadBt = New System.Windows.Forms.Button
        Me.MainView = New System.Windows.Forms.TreeView
        Me.ExtraDataBox = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'myFD
        '
        Me.myFD.FileName = "OpenFileDialog1"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(6, 15)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(347, 20)
        Me.TextBox1.TabIndex = 5
        '
        'MainGroup
        '
        Me.MainGroup.Controls.Add(Me.LoadBt)
        Me.MainGroup.Controls.Add(Me.MainView)
        Me.MainGroup.Controls.Add(Me.ExtraDataBox)
        Me.MainGroup.Controls.Add(Me.TextBox1)
        Me.MainGroup.Location = New System.Drawing.Point(4, 4)
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.Size = New System.Drawing.Size(550, 295)
        Me.MainGroup.TabIndex = 6
        Me.MainGroup.TabStop = False
        Me.MainGroup.Text = "M2 File"
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(472, 12)
        Me.LoadBt.Name = "LoadBt"
        Me.LoadBt.Size = New System.Drawing.Size(72, 20)
        Me.LoadBt.TabIndex = 10
        Me.LoadBt.Text = "Load File"
        Me.LoadBt.UseVisualStyleBackColor = True
        '
        'MainView
        '
        Me.MainView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainView.Location = New System.Drawing.Point(6, 38)
        Me.MainView.Name = "MainView"
        Me.MainView.Size = New System.Drawing.Size(538, 248)
        Me.MainView.TabIndex = 9
        '
        'ExtraDataBox
        '
        Me.ExtraDataBox.AutoSize = True
        Me.ExtraDataBox.Location = New System.Drawing.Point(359, 15)
        Me.ExtraDataBox.Name = "ExtraDataBox"
        Me.ExtraDataBox.Size = New System.Drawing.Size(98, 17)
        Me.ExtraDataBox.TabIndex = 6
        Me.ExtraDataBox.Text = "Load Extra Info"
        Me.ToolTip1.SetToolTip(Me.ExtraDataBox, "Will Increase Load Time Greatly")
        Me.ExtraDataBox.UseVisualStyleBackColor = True
        '
        'M2TFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 306)
        Me.Controls.Add(Me.MainGroup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "M2TFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "M2 File Viewer"
        Me.MainGroup.ResumeLayout(False)
        Me.MainGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents myFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MainView As System.Windows.Forms.TreeView
    Friend WithEvents ExtraDataBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LoadBt As System.Windows.Forms.Button
End Class
