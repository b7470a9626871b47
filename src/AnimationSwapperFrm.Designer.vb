<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnimationSwapperFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnimationSwapperFrm))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LoadBt = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.FromList = New System.Windows.Forms.ListBox
        Me.ToList = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SearchToBT = New System.Windows.Forms.Button
        Me.SearchTo = New System.Windows.Forms.TextBox
        Me.SearchFromBT = New System.Windows.Forms.Button
        Me.SearchFrom = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SwapBt = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LoadBt)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(399, 43)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "File"
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(317, 16)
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
        Me.TextBox1.Size = New System.Drawing.Size(305, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ".m2 File here"
        '
        'FromList
        '
        Me.FromList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FromList.FormattingEnabled = True
        Me.FromList.Location = New System.Drawing.Point(6, 32)
        Me.FromList.Name = "FromList"
        Me.FromList.Size = New System.Drawing.Size(190, 171)
        Me.FromList.Sorted = True
        Me.FromList.TabIndex = 11
        '
        'ToList
        '
        Me.ToList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToList.FormattingEnabled = True
        Me.ToList.Location = New System.Drawing.Point(202, 32)
        Me.ToList.Name = "ToList"
        Me.ToList.Size = New System.Drawing.Size(190, 171)
        Me.ToList.Sorted = True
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
        Me.GroupBox1.Location = New System.Drawing.Point(5, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 235)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Animation"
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
        'SwapBt
        '
        Me.SwapBt.Location = New System.Drawing.Point(306, 285)
        Me.SwapBt.Name = "SwapBt"
        Me.SwapBt.Size = New System.Drawing.Size(98, 22)
        Me.SwapBt.TabIndex = 14
        Me.SwapBt.Text = "Swap"
        Me.SwapBt.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(5, 287)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 20)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "All To"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(101, 287)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(75, 20)
        Me.TextBox2.TabIndex = 16
        Me.TextBox2.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(184, 286)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 21)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Change Block D"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'AnimationSwapperFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 314)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SwapBt)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AnimationSwapperFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Animation Swapper 1.0"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FromList As System.Windows.Forms.ListBox
    Friend WithEvents ToList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SwapBt As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SearchToBT As System.Windows.Forms.Button
    Friend WithEvents SearchTo As System.Windows.Forms.TextBox
    Friend WithEvents SearchFromBT As System.Windows.Forms.Button
    Friend WithEvents SearchFrom As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
