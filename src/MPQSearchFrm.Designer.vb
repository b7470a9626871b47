<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPQSearchFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MPQSearchFrm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.OpenBt = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.ResultList = New System.Windows.Forms.ListBox
        Me.SearchBt = New System.Windows.Forms.Button
        Me.SearchTxT = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OpenBt)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(495, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MPQ"
        '
        'OpenBt
        '
        Me.OpenBt.Location = New System.Drawing.Point(419, 18)
        Me.OpenBt.Name = "OpenBt"
        Me.OpenBt.Size = New System.Drawing.Size(69, 20)
        Me.OpenBt.TabIndex = 1
        Me.OpenBt.Text = "Open"
        Me.OpenBt.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(6, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(407, 20)
        Me.TextBox1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.ResultList)
        Me.GroupBox2.Controls.Add(Me.SearchBt)
        Me.GroupBox2.Controls.Add(Me.SearchTxT)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(494, 302)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search"
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(9, 273)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(477, 20)
        Me.TextBox3.TabIndex = 3
        '
        'ResultList
        '
        Me.ResultList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultList.FormattingEnabled = True
        Me.ResultList.Location = New System.Drawing.Point(9, 44)
        Me.ResultList.Name = "ResultList"
        Me.ResultList.Size = New System.Drawing.Size(478, 223)
        Me.ResultList.TabIndex = 2
        '
        'SearchBt
        '
        Me.SearchBt.Location = New System.Drawing.Point(418, 19)
        Me.SearchBt.Name = "SearchBt"
        Me.SearchBt.Size = New System.Drawing.Size(69, 20)
        Me.SearchBt.TabIndex = 1
        Me.SearchBt.Text = "Search"
        Me.SearchBt.UseVisualStyleBackColor = True
        '
        'SearchTxT
        '
        Me.SearchTxT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchTxT.Location = New System.Drawing.Point(9, 18)
        Me.SearchTxT.Name = "SearchTxT"
        Me.SearchTxT.Size = New System.Drawing.Size(403, 20)
        Me.SearchTxT.TabIndex = 0
        Me.SearchTxT.Text = "Search String"
        '
        'MPQSearchFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 371)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MPQSearchFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MPQ Search Tool v1.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenBt As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SearchTxT As System.Windows.Forms.TextBox
    Friend WithEvents SearchBt As System.Windows.Forms.Button
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
End Class
