<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WDBfrm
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
        Me.FileTxt = New System.Windows.Forms.TextBox()
        Me.LoadBt = New System.Windows.Forms.Button()
        Me.Group1 = New System.Windows.Forms.GroupBox()
        Me.MainList = New System.Windows.Forms.ListBox()
        Me.Group2 = New System.Windows.Forms.GroupBox()
        Me.OtherList = New System.Windows.Forms.ListBox()
        Me.Group3 = New System.Windows.Forms.GroupBox()
        Me.FieldGrid = New System.Windows.Forms.DataGridView()
        Me.NameCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveBt = New System.Windows.Forms.Button()
        Me.Group4 = New System.Windows.Forms.GroupBox()
        Me.SavedList = New System.Windows.Forms.ListBox()
        Me.Group5 = New System.Windows.Forms.GroupBox()
        Me.ArmoryTxt = New System.Windows.Forms.TextBox()
        Me.ArmoryBt = New System.Windows.Forms.Button()
        Me.ArmoryList = New System.Windows.Forms.ListBox()
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.Group3.SuspendLayout()
        CType(Me.FieldGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group4.SuspendLayout()
        Me.Group5.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileTxt
        '
        Me.FileTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileTxt.Location = New System.Drawing.Point(12, 12)
        Me.FileTxt.Name = "FileTxt"
        Me.FileTxt.ReadOnly = True
        Me.FileTxt.Size = New System.Drawing.Size(515, 20)
        Me.FileTxt.TabIndex = 0
        '
        'LoadBt
        '
        Me.LoadBt.Location = New System.Drawing.Point(533, 10)
        Me.LoadBt.Name = "LoadBt"
        Me.LoadBt.Size = New System.Drawing.Size(75, 23)
        Me.LoadBt.TabIndex = 1
        Me.LoadBt.Text = "Load"
        Me.LoadBt.UseVisualStyleBackColor = True
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.MainList)
        Me.Group1.Location = New System.Drawing.Point(12, 40)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(200, 250)
        Me.Group1.TabIndex = 2
        Me.Group1.TabStop = False
        Me.Group1.Text = "Records"
        '
        'MainList
        '
        Me.MainList.FormattingEnabled = True
        Me.MainList.Location = New System.Drawing.Point(6, 19)
        Me.MainList.Name = "MainList"
        Me.MainList.Size = New System.Drawing.Size(188, 225)
        Me.MainList.TabIndex = 0
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.OtherList)
        Me.Group2.Location = New System.Drawing.Point(218, 40)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(180, 250)
        Me.Group2.TabIndex = 3
        Me.Group2.TabStop = False
        Me.Group2.Text = "Item Names"
        '
        'OtherList
        '
        Me.OtherList.FormattingEnabled = True
        Me.OtherList.Location = New System.Drawing.Point(6, 19)
        Me.OtherList.Name = "OtherList"
        Me.OtherList.Size = New System.Drawing.Size(168, 225)
        Me.OtherList.TabIndex = 0
        '
        'Group3
        '
        Me.Group3.Controls.Add(Me.FieldGrid)
        Me.Group3.Controls.Add(Me.SaveBt)
        Me.Group3.Location = New System.Drawing.Point(404, 40)
        Me.Group3.Name = "Group3"
        Me.Group3.Size = New System.Drawing.Size(204, 250)
        Me.Group3.TabIndex = 4
        Me.Group3.TabStop = False
        Me.Group3.Text = "Fields"
        '
        'FieldGrid
        '
        Me.FieldGrid.AllowUserToAddRows = False
        Me.FieldGrid.AllowUserToDeleteRows = False
        Me.FieldGrid.ColumnHeadersVisible = False
        Me.FieldGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameCol, Me.ValueCol})
        Me.FieldGrid.Location = New System.Drawing.Point(6, 19)
        Me.FieldGrid.Name = "FieldGrid"
        Me.FieldGrid.RowHeadersVisible = False
        Me.FieldGrid.Size = New System.Drawing.Size(192, 196)
        Me.FieldGrid.TabIndex = 0
        '
        'NameCol
        '
        Me.NameCol.Name = "NameCol"
        Me.NameCol.ReadOnly = True
        Me.NameCol.Width = 90
        '
        'ValueCol
        '
        Me.ValueCol.Name = "ValueCol"
        Me.ValueCol.Width = 99
        '
        'SaveBt
        '
        Me.SaveBt.Location = New System.Drawing.Point(6, 221)
        Me.SaveBt.Name = "SaveBt"
        Me.SaveBt.Size = New System.Drawing.Size(75, 23)
        Me.SaveBt.TabIndex = 1
        Me.SaveBt.Text = "Save"
        Me.SaveBt.UseVisualStyleBackColor = True
        '
        'Group4
        '
        Me.Group4.Controls.Add(Me.SavedList)
        Me.Group4.Location = New System.Drawing.Point(12, 296)
        Me.Group4.Name = "Group4"
        Me.Group4.Size = New System.Drawing.Size(200, 126)
        Me.Group4.TabIndex = 5
        Me.Group4.TabStop = False
        Me.Group4.Text = "Saved Changes"
        '
        'SavedList
        '
        Me.SavedList.FormattingEnabled = True
        Me.SavedList.Location = New System.Drawing.Point(6, 19)
        Me.SavedList.Name = "SavedList"
        Me.SavedList.Size = New System.Drawing.Size(188, 95)
        Me.SavedList.TabIndex = 0
        '
        'Group5
        '
        Me.Group5.Controls.Add(Me.ArmoryTxt)
        Me.Group5.Controls.Add(Me.ArmoryBt)
        Me.Group5.Controls.Add(Me.ArmoryList)
        Me.Group5.Location = New System.Drawing.Point(218, 296)
        Me.Group5.Name = "Group5"
        Me.Group5.Size = New System.Drawing.Size(390, 126)
        Me.Group5.TabIndex = 6
        Me.Group5.TabStop = False
        Me.Group5.Text = "Armory Address"
        '
        'ArmoryTxt
        '
        Me.ArmoryTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ArmoryTxt.Location = New System.Drawing.Point(6, 19)
        Me.ArmoryTxt.Name = "ArmoryTxt"
        Me.ArmoryTxt.Size = New System.Drawing.Size(297, 20)
        Me.ArmoryTxt.TabIndex = 0
        '
        'ArmoryBt
        '
        Me.ArmoryBt.Location = New System.Drawing.Point(309, 17)
        Me.ArmoryBt.Name = "ArmoryBt"
        Me.ArmoryBt.Size = New System.Drawing.Size(75, 23)
        Me.ArmoryBt.TabIndex = 1
        Me.ArmoryBt.Text = "Load"
        Me.ArmoryBt.UseVisualStyleBackColor = True
        '
        'ArmoryList
        '
        Me.ArmoryList.FormattingEnabled = True
        Me.ArmoryList.Location = New System.Drawing.Point(6, 45)
        Me.ArmoryList.Name = "ArmoryList"
        Me.ArmoryList.Size = New System.Drawing.Size(378, 69)
        Me.ArmoryList.TabIndex = 2
        '
        'WDBfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 430)
        Me.Controls.Add(Me.FileTxt)
        Me.Controls.Add(Me.LoadBt)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group3)
        Me.Controls.Add(Me.Group4)
        Me.Controls.Add(Me.Group5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "WDBfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WDB Editor"
        Me.Group1.ResumeLayout(False)
        Me.Group2.ResumeLayout(False)
        Me.Group3.ResumeLayout(False)
        CType(Me.FieldGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group4.ResumeLayout(False)
        Me.Group5.ResumeLayout(False)
        Me.Group5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileTxt As System.Windows.Forms.TextBox
    Friend WithEvents LoadBt As System.Windows.Forms.Button
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents MainList As System.Windows.Forms.ListBox
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents OtherList As System.Windows.Forms.ListBox
    Friend WithEvents Group3 As System.Windows.Forms.GroupBox
    Friend WithEvents FieldGrid As System.Windows.Forms.DataGridView
    Friend WithEvents NameCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SaveBt As System.Windows.Forms.Button
    Friend WithEvents Group4 As System.Windows.Forms.GroupBox
    Friend WithEvents SavedList As System.Windows.Forms.ListBox
    Friend WithEvents Group5 As System.Windows.Forms.GroupBox
    Friend WithEvents ArmoryTxt As System.Windows.Forms.TextBox
    Friend WithEvents ArmoryBt As System.Windows.Forms.Button
    Friend WithEvents ArmoryList As System.Windows.Forms.ListBox
End Class
