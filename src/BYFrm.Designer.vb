<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BYFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BYFrm))
        Me.FromGroup = New System.Windows.Forms.GroupBox()
        Me.FromBt = New System.Windows.Forms.Button()
        Me.FromBox = New System.Windows.Forms.TextBox()
        Me.ToGroup = New System.Windows.Forms.GroupBox()
        Me.ToBt = New System.Windows.Forms.Button()
        Me.ToBox = New System.Windows.Forms.TextBox()
        Me.SwapBt = New System.Windows.Forms.Button()
        Me.FromGroup.SuspendLayout()
        Me.ToGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'FromGroup
        '
        Me.FromGroup.Controls.Add(Me.FromBt)
        Me.FromGroup.Controls.Add(Me.FromBox)
        Me.FromGroup.Location = New System.Drawing.Point(7, 4)
        Me.FromGroup.Name = "FromGroup"
        Me.FromGroup.Size = New System.Drawing.Size(424, 43)
        Me.FromGroup.TabIndex = 0
        Me.FromGroup.TabStop = False
        Me.FromGroup.Text = "From"
        '
        'FromBt
        '
        Me.FromBt.Location = New System.Drawing.Point(343, 16)
        Me.FromBt.Name = "FromBt"
        Me.FromBt.Size = New System.Drawing.Size(75, 20)
        Me.FromBt.TabIndex = 1
        Me.FromBt.Text = "Load"
        Me.FromBt.UseVisualStyleBackColor = True
        '
        'FromBox
        '
        Me.FromBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FromBox.Location = New System.Drawing.Point(6, 16)
        Me.FromBox.Name = "FromBox"
        Me.FromBox.Size = New System.Drawing.Size(331, 20)
        Me.FromBox.TabIndex = 0
        '
        'ToGroup
        '
        Me.ToGroup.Controls.Add(Me.ToBt)
        Me.ToGroup.Controls.Add(Me.ToBox)
        Me.ToGroup.Location = New System.Drawing.Point(7, 53)
        Me.ToGroup.Name = "ToGroup"
        Me.ToGroup.Size = New System.Drawing.Size(424, 43)
        Me.ToGroup.TabIndex = 1
        Me.ToGroup.TabStop = False
        Me.ToGroup.Text = "To"
        '
        'ToBt
        '
        Me.ToBt.Location = New System.Drawing.Point(343, 16)
        Me.ToBt.Name = "ToBt"
        Me.ToBt.Size = New System.Drawing.Size(75, 20)
        Me.ToBt.TabIndex = 1
        Me.ToBt.Text = "Load"
        Me.ToBt.UseVisualStyleBackColor = True
        '
        'ToBox
        '
        Me.ToBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToBox.Location = New System.Drawing.Point(6, 16)
        Me.ToBox.Name = "ToBox"
        Me.ToBox.Size = New System.Drawing.Size(331, 20)
        Me.ToBox.TabIndex = 0
        '
        'SwapBt
        '
        Me.SwapBt.Location = New System.Drawing.Point(321, 102)
        Me.SwapBt.Name = "SwapBt"
        Me.SwapBt.Size = New System.Drawing.Size(110, 24)
        Me.SwapBt.TabIndex = 2
        Me.SwapBt.Text = "Swap Bones"
        Me.SwapBt.UseVisualStyleBackColor = True
        '
        'BYFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 134)
        Me.Controls.Add(Me.SwapBt)
        Me.Controls.Add(Me.ToGroup)
        Me.Controls.Add(Me.FromGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "BYFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bone Yard"
        Me.FromGroup.ResumeLayout(False)
        Me.FromGroup.PerformLayout()
        Me.ToGroup.ResumeLayout(False)
        Me.ToGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FromGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FromBt As System.Windows.Forms.Button
    Friend WithEvents FromBox As System.Windows.Forms.TextBox
    Friend WithEvents ToGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ToBt As System.Windows.Forms.Button
    Friend WithEvents ToBox As System.Windows.Forms.TextBox
    Friend WithEvents SwapBt As System.Windows.Forms.Button
End Class
