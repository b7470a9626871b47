<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MSfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MSfrm))
        Me.FromList = New System.Windows.Forms.ListBox
        Me.ToList = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SearchToBT = New System.Windows.Forms.Button
        Me.SearchTo = New System.Windows.Forms.TextBox
        Me.SearchFromBT = New System.Windows.Forms.Button
        Me.SearchFrom = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SavePath = New System.Windows.Forms.TextBox
        Me.SwapBt = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FromList
        '
        Me.FromList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FromList.FormattingEnabled = True
        Me.FromList.Location = New System.Drawing.Point(6, 32)
        Me.FromList.Name = "FromList"
        Me.FromList.Size = New System.Drawing.Size(190, 171)
        Me.FromList.TabIndex = 11
        '
        'ToList
        '
        Me.ToList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToList.FormattingEnabled = True
        Me.ToList.Location = New System.Drawing.Point(202, 32)
        Me.ToList.Name = "ToList"
        Me.ToList.Size = New System.Drawing.Size(190, 171)
        Me.ToList.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SearchToBT)
        Me.GroupBox1.Controls.Add(Me.SearchTo)
        Me.GroupBox1.Controls.Add(Me.SearchFromBT)
        Me.GroupBox1.Controls.Add(Me.SearchFrom)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ToList)
        Me.GroupBox1.Controls.Add(Me.FromList)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 235)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'SearchToBT
        '
        Me.SearchToBT.Location = New System.Drawing.Point(342, 209)
        Me.SearchToBT.Name = "SearchToBT"
        Me.SearchToBT.Size = New System.Drawing.Size(51, 20)
        Me.SearchToBT.TabIndex = 19
        Me.SearchToBT.Text = "Search"
        Me.SearchToBT.UseVisualStyleBackColor = True
        '
        'SearchTo
        '
        Me.SearchTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchTo.Location = New System.Drawing.Point(202, 209)
        Me.SearchTo.Name = "SearchTo"
        Me.SearchTo.Size = New System.Drawing.Size(133, 20)
        Me.SearchTo.TabIndex = 18
        '
        'SearchFromBT
        '
        Me.SearchFromBT.Location = New System.Drawing.Point(145, 209)
        Me.SearchFromBT.Name = "SearchFromBT"
        Me.SearchFromBT.Size = New System.Drawing.Size(51, 20)
        Me.SearchFromBT.TabIndex = 17
        Me.SearchFromBT.Text = "Search"
        Me.SearchFromBT.UseVisualStyleBackColor = True
        '
        'SearchFrom
        '
        Me.SearchFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchFrom.Location = New System.Drawing.Point(6, 209)
        Me.SearchFrom.Name = "SearchFrom"
        Me.SearchFrom.Size = New System.Drawing.Size(133, 20)
        Me.SearchFrom.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(199, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "From:"
        '
        'SavePath
        '
        Me.SavePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SavePath.Location = New System.Drawing.Point(5, 243)
        Me.SavePath.Name = "SavePath"
        Me.SavePath.ReadOnly = True
        Me.SavePath.Size = New System.Drawing.Size(295, 20)
        Me.SavePath.TabIndex = 15
        '
        'SwapBt
        '
        Me.SwapBt.Location = New System.Drawing.Point(306, 242)
        Me.SwapBt.Name = "SwapBt"
        Me.SwapBt.Size = New System.Drawing.Size(98, 22)
        Me.SwapBt.TabIndex = 14
        Me.SwapBt.Text = "Swap"
        Me.SwapBt.UseVisualStyleBackColor = True
        '
        'MSfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 270)
        Me.Controls.Add(Me.SwapBt)
        Me.Controls.Add(Me.SavePath)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MSfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mount Swap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FromList As System.Windows.Forms.ListBox
    Friend WithEvents ToList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SwapBt As System.Windows.Forms.Button
    Friend WithEvents SavePath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SearchToBT As System.Windows.Forms.Button
    Friend WithEvents SearchTo As System.Windows.Forms.TextBox
    Friend WithEvents SearchFromBT As System.Windows.Forms.Button
    Friend WithEvents SearchFrom As System.Windows.Forms.TextBox
End Class
