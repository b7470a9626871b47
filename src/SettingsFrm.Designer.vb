<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsFrm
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsFrm))
      Me.MainCombo = New System.Windows.Forms.ComboBox
      Me.SaveBt = New System.Windows.Forms.Button
      Me.SuspendLayout()
      '
      'MainCombo
      '
      Me.MainCombo.FormattingEnabled = True
      Me.MainCombo.Location = New System.Drawing.Point(12, 12)
      Me.MainCombo.Name = "MainCombo"
      Me.MainCombo.Size = New System.Drawing.Size(208, 21)
      Me.MainCombo.TabIndex = 0
      '
      'SaveBt
      '
      Me.SaveBt.Location = New System.Drawing.Point(226, 12)
      Me.SaveBt.Name = "SaveBt"
      Me.SaveBt.Size = New System.Drawing.Size(85, 21)
      Me.SaveBt.TabIndex = 1
      Me.SaveBt.Text = "Save"
      Me.SaveBt.UseVisualStyleBackColor = True
      '
      'SettingsFrm
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(317, 49)
      Me.Controls.Add(Me.SaveBt)
      Me.Controls.Add(Me.MainCombo)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "SettingsFrm"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Language Settings"
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents MainCombo As System.Windows.Forms.ComboBox
   Friend WithEvents SaveBt As System.Windows.Forms.Button
End Class
