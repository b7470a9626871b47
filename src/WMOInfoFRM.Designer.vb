<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WMOInfoFRM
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
        Me.WMOPath = New System.Windows.Forms.TextBox
        Me.OpenBt = New System.Windows.Forms.Button
        Me.InfoList = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'WMOPath
        '
        Me.WMOPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WMOPath.Location = New System.Drawing.Point(7, 8)
        Me.WMOPath.Name = "WMOPath"
        Me.WMOPath.Size = New System.Drawing.Size(196, 20)
        Me.WMOPath.TabIndex = 0
        '
        'OpenBt
        '
        Me.OpenBt.Location = New System.Drawing.Point(209, 7)
        Me.OpenBt.Name = "OpenBt"
        Me.OpenBt.Size = New System.Drawing.Size(84, 22)
        Me.OpenBt.TabIndex = 1
        Me.OpenBt.Text = "Open WMO"
        Me.OpenBt.UseVisualStyleBackColor = True
        '
        'InfoList
        '
        Me.InfoList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoList.FormattingEnabled = True
        Me.InfoList.Location = New System.Drawing.Point(7, 35)
        Me.InfoList.Name = "InfoList"
        Me.InfoList.Size = New System.Drawing.Size(286, 314)
        Me.InfoList.TabIndex = 2
        '
        'WMOInfoFRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 358)
        Me.Controls.Add(Me.InfoList)
        Me.Controls.Add(Me.OpenBt)
        Me.Controls.Add(Me.WMOPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "WMOInfoFRM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WMO Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WMOPath As System.Windows.Forms.TextBox
    Friend WithEvents OpenBt As System.Windows.Forms.Button
    Friend WithEvents InfoList As System.Windows.Forms.ListBox
End Class
