<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModelViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.SceneBox = New System.Windows.Forms.PictureBox()
        Me.RenderTimmer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SceneBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SceneBox
        '
        Me.SceneBox.BackColor = System.Drawing.Color.Blue
        Me.SceneBox.Location = New System.Drawing.Point(0, 0)
        Me.SceneBox.Name = "SceneBox"
        Me.SceneBox.Size = New System.Drawing.Size(28, 28)
        Me.SceneBox.TabIndex = 1
        Me.SceneBox.TabStop = False
        '
        'RenderTimmer
        '
        Me.RenderTimmer.Interval = 20
        '
        'ModelViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SceneBox)
        Me.Name = "ModelViewer"
        Me.Size = New System.Drawing.Size(38, 36)
        CType(Me.SceneBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SceneBox As System.Windows.Forms.PictureBox
    Friend WithEvents RenderTimmer As System.Windows.Forms.Timer

End Class
