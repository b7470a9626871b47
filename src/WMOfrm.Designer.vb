<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WMOfrm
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
        Me.LightList = New System.Windows.Forms.ListBox
        Me.ColorLbl = New System.Windows.Forms.Label
        Me.ATxt = New System.Windows.Forms.TextBox
        Me.RTxt = New System.Windows.Forms.TextBox
        Me.GTxt = New System.Windows.Forms.TextBox
        Me.BTxt = New System.Windows.Forms.TextBox
        Me.PositionLbl = New System.Windows.Forms.Label
        Me.XTxt = New System.Windows.Forms.TextBox
        Me.YTxt = New System.Windows.Forms.TextBox
        Me.ZTxt = New System.Windows.Forms.TextBox
        Me.SaveBt = New System.Windows.Forms.Button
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
        'LightList
        '
        Me.LightList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LightList.FormattingEnabled = True
        Me.LightList.Location = New System.Drawing.Point(7, 35)
        Me.LightList.Name = "LightList"
        Me.LightList.Size = New System.Drawing.Size(286, 95)
        Me.LightList.TabIndex = 2
        '
        'ColorLbl
        '
        Me.ColorLbl.AutoSize = True
        Me.ColorLbl.Location = New System.Drawing.Point(7, 138)
        Me.ColorLbl.Name = "ColorLbl"
        Me.ColorLbl.TabIndex = 3
        Me.ColorLbl.Text = "Colour (A R G B)"
        '
        'ATxt
        '
        Me.ATxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ATxt.Location = New System.Drawing.Point(7, 154)
        Me.ATxt.Name = "ATxt"
        Me.ATxt.Size = New System.Drawing.Size(65, 20)
        Me.ATxt.TabIndex = 4
        '
        'RTxt
        '
        Me.RTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTxt.Location = New System.Drawing.Point(78, 154)
        Me.RTxt.Name = "RTxt"
        Me.RTxt.Size = New System.Drawing.Size(65, 20)
        Me.RTxt.TabIndex = 5
        '
        'GTxt
        '
        Me.GTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GTxt.Location = New System.Drawing.Point(149, 154)
        Me.GTxt.Name = "GTxt"
        Me.GTxt.Size = New System.Drawing.Size(65, 20)
        Me.GTxt.TabIndex = 6
        '
        'BTxt
        '
        Me.BTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BTxt.Location = New System.Drawing.Point(220, 154)
        Me.BTxt.Name = "BTxt"
        Me.BTxt.Size = New System.Drawing.Size(65, 20)
        Me.BTxt.TabIndex = 7
        '
        'PositionLbl
        '
        Me.PositionLbl.AutoSize = True
        Me.PositionLbl.Location = New System.Drawing.Point(7, 180)
        Me.PositionLbl.Name = "PositionLbl"
        Me.PositionLbl.TabIndex = 8
        Me.PositionLbl.Text = "Position (X Y Z)"
        '
        'XTxt
        '
        Me.XTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.XTxt.Location = New System.Drawing.Point(7, 196)
        Me.XTxt.Name = "XTxt"
        Me.XTxt.Size = New System.Drawing.Size(90, 20)
        Me.XTxt.TabIndex = 9
        '
        'YTxt
        '
        Me.YTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.YTxt.Location = New System.Drawing.Point(102, 196)
        Me.YTxt.Name = "YTxt"
        Me.YTxt.Size = New System.Drawing.Size(90, 20)
        Me.YTxt.TabIndex = 10
        '
        'ZTxt
        '
        Me.ZTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ZTxt.Location = New System.Drawing.Point(197, 196)
        Me.ZTxt.Name = "ZTxt"
        Me.ZTxt.Size = New System.Drawing.Size(90, 20)
        Me.ZTxt.TabIndex = 11
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(209, 222)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(84, 22)
        Me.SaveBt.TabIndex = 12
        Me.SaveBt.Text = "Save"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'WMOfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 252)
        Me.Controls.Add(Me.SaveBt)
        Me.Controls.Add(Me.ZTxt)
        Me.Controls.Add(Me.YTxt)
        Me.Controls.Add(Me.XTxt)
        Me.Controls.Add(Me.PositionLbl)
        Me.Controls.Add(Me.BTxt)
        Me.Controls.Add(Me.GTxt)
        Me.Controls.Add(Me.RTxt)
        Me.Controls.Add(Me.ATxt)
        Me.Controls.Add(Me.ColorLbl)
        Me.Controls.Add(Me.LightList)
        Me.Controls.Add(Me.OpenBt)
        Me.Controls.Add(Me.WMOPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "WMOfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WMO Lights"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WMOPath As System.Windows.Forms.TextBox
    Friend WithEvents OpenBt As System.Windows.Forms.Button
    Friend WithEvents LightList As System.Windows.Forms.ListBox
    Friend WithEvents ColorLbl As System.Windows.Forms.Label
    Friend WithEvents ATxt As System.Windows.Forms.TextBox
    Friend WithEvents RTxt As System.Windows.Forms.TextBox
    Friend WithEvents GTxt As System.Windows.Forms.TextBox
    Friend WithEvents BTxt As System.Windows.Forms.TextBox
    Friend WithEvents PositionLbl As System.Windows.Forms.Label
    Friend WithEvents XTxt As System.Windows.Forms.TextBox
    Friend WithEvents YTxt As System.Windows.Forms.TextBox
    Friend WithEvents ZTxt As System.Windows.Forms.TextBox
    Friend WithEvents SaveBt As System.Windows.Forms.Button
End Class
