<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RCfrm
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
        Me.FromGroup = New System.Windows.Forms.GroupBox
        Me.FromRace = New System.Windows.Forms.ComboBox
        Me.FromSex = New System.Windows.Forms.ComboBox
        Me.ToGroup = New System.Windows.Forms.GroupBox
        Me.ToRace = New System.Windows.Forms.ComboBox
        Me.ToSex = New System.Windows.Forms.ComboBox
        Me.HelmFix = New System.Windows.Forms.CheckBox
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.SaveAsBt = New System.Windows.Forms.Button
        Me.ListBt = New System.Windows.Forms.Button
        Me.MakeBt = New System.Windows.Forms.Button
        Me.FromGroup.SuspendLayout()
        Me.ToGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'FromGroup
        '
        Me.FromGroup.Controls.Add(Me.FromRace)
        Me.FromGroup.Controls.Add(Me.FromSex)
        Me.FromGroup.Location = New System.Drawing.Point(6, 4)
        Me.FromGroup.Name = "FromGroup"
        Me.FromGroup.Size = New System.Drawing.Size(280, 48)
        Me.FromGroup.TabIndex = 0
        Me.FromGroup.TabStop = False
        Me.FromGroup.Text = "From"
        '
        'FromRace
        '
        Me.FromRace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FromRace.Location = New System.Drawing.Point(6, 18)
        Me.FromRace.Name = "FromRace"
        Me.FromRace.Size = New System.Drawing.Size(160, 21)
        Me.FromRace.TabIndex = 0
        '
        'FromSex
        '
        Me.FromSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FromSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.FromSex.Location = New System.Drawing.Point(172, 18)
        Me.FromSex.Name = "FromSex"
        Me.FromSex.Size = New System.Drawing.Size(100, 21)
        Me.FromSex.TabIndex = 1
        '
        'ToGroup
        '
        Me.ToGroup.Controls.Add(Me.ToRace)
        Me.ToGroup.Controls.Add(Me.ToSex)
        Me.ToGroup.Location = New System.Drawing.Point(6, 56)
        Me.ToGroup.Name = "ToGroup"
        Me.ToGroup.Size = New System.Drawing.Size(280, 48)
        Me.ToGroup.TabIndex = 1
        Me.ToGroup.TabStop = False
        Me.ToGroup.Text = "To"
        '
        'ToRace
        '
        Me.ToRace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToRace.Location = New System.Drawing.Point(6, 18)
        Me.ToRace.Name = "ToRace"
        Me.ToRace.Size = New System.Drawing.Size(160, 21)
        Me.ToRace.TabIndex = 0
        '
        'ToSex
        '
        Me.ToSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.ToSex.Location = New System.Drawing.Point(172, 18)
        Me.ToSex.Name = "ToSex"
        Me.ToSex.Size = New System.Drawing.Size(100, 21)
        Me.ToSex.TabIndex = 1
        '
        'HelmFix
        '
        Me.HelmFix.AutoSize = True
        Me.HelmFix.Location = New System.Drawing.Point(12, 110)
        Me.HelmFix.Name = "HelmFix"
        Me.HelmFix.Size = New System.Drawing.Size(67, 17)
        Me.HelmFix.TabIndex = 2
        Me.HelmFix.Text = "Helm Fix"
        Me.HelmFix.UseVisualStyleBackColor = True
        '
        'SavePath
        '
        Me.SavePath.Location = New System.Drawing.Point(6, 134)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.Size = New System.Drawing.Size(196, 20)
        Me.SavePath.TabIndex = 3
        '
        'SaveAsBt
        '
        Me.SaveAsBt.Location = New System.Drawing.Point(208, 133)
        Me.SaveAsBt.Name = "SaveAsBt"
        Me.SaveAsBt.Size = New System.Drawing.Size(78, 22)
        Me.SaveAsBt.TabIndex = 4
        Me.SaveAsBt.Text = "Save As"
        Me.SaveAsBt.UseVisualStyleBackColor = True
        '
        'ListBt
        '
        Me.ListBt.Location = New System.Drawing.Point(6, 162)
        Me.ListBt.Name = "ListBt"
        Me.ListBt.Size = New System.Drawing.Size(136, 26)
        Me.ListBt.TabIndex = 5
        Me.ListBt.Text = "Create List"
        Me.ListBt.UseVisualStyleBackColor = True
        '
        'MakeBt
        '
        Me.MakeBt.Location = New System.Drawing.Point(150, 162)
        Me.MakeBt.Name = "MakeBt"
        Me.MakeBt.Size = New System.Drawing.Size(136, 26)
        Me.MakeBt.TabIndex = 6
        Me.MakeBt.Text = "Save"
        Me.MakeBt.UseVisualStyleBackColor = True
        '
        'RCfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 194)
        Me.Controls.Add(Me.FromGroup)
        Me.Controls.Add(Me.ToGroup)
        Me.Controls.Add(Me.HelmFix)
        Me.Controls.Add(Me.SavePath)
        Me.Controls.Add(Me.SaveAsBt)
        Me.Controls.Add(Me.ListBt)
        Me.Controls.Add(Me.MakeBt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "RCfrm"
        Me.Text = "Race Changer"
        Me.FromGroup.ResumeLayout(False)
        Me.ToGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FromGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FromRace As System.Windows.Forms.ComboBox
    Friend WithEvents FromSex As System.Windows.Forms.ComboBox
    Friend WithEvents ToGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ToRace As System.Windows.Forms.ComboBox
    Friend WithEvents ToSex As System.Windows.Forms.ComboBox
    Friend WithEvents HelmFix As System.Windows.Forms.CheckBox
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents SaveAsBt As System.Windows.Forms.Button
    Friend WithEvents ListBt As System.Windows.Forms.Button
    Friend WithEvents MakeBt As System.Windows.Forms.Button
End Class
