<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AEFrm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AEFrm))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LoadBt = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.AttachGroup = New System.Windows.Forms.GroupBox()
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AdvanceBox = New System.Windows.Forms.CheckBox()
        Me.SaveBT = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LoadBt)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(424, 43)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "File"
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(343, 16)
        Me.LoadBt.Name = "LoadBt"
        Me.LoadBt.Size = New System.Drawing.Size(75, 20)
        Me.LoadBt.TabIndex = 0
        Me.LoadBt.Text = "Load"
        Me.LoadBt.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(6, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(331, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ".m2 File here"
        '
        'AttachGroup
        '
        Me.AttachGroup.Location = New System.Drawing.Point(8, 53)
        Me.AttachGroup.Name = "AttachGroup"
        Me.AttachGroup.Size = New System.Drawing.Size(423, 280)
        Me.AttachGroup.TabIndex = 11
        Me.AttachGroup.TabStop = False
        Me.AttachGroup.Text = "Attachments"
        '
        'AdvanceBox
        '
        Me.AdvanceBox.AutoSize = True
        Me.AdvanceBox.Location = New System.Drawing.Point(8, 339)
        Me.AdvanceBox.Name = "AdvanceBox"
        Me.AdvanceBox.Size = New System.Drawing.Size(130, 17)
        Me.AdvanceBox.TabIndex = 12
        Me.AdvanceBox.Text = "Super Advance Mode"
        Me.AdvanceBox.UseVisualStyleBackColor = True
        '
        'SaveBT
        '
        Me.SaveBT.Location = New System.Drawing.Point(350, 339)
        Me.SaveBT.Name = "SaveBT"
        Me.SaveBT.Size = New System.Drawing.Size(81, 24)
        Me.SaveBT.TabIndex = 13
        Me.SaveBT.Text = "Save"
        Me.SaveBT.UseVisualStyleBackColor = True
        '
        'AEFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 366)
        Me.Controls.Add(Me.SaveBT)
        Me.Controls.Add(Me.AdvanceBox)
        Me.Controls.Add(Me.AttachGroup)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AEFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attachment Editor v1.0"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents AttachGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents AdvanceBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveBT As System.Windows.Forms.Button
End Class
