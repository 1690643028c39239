<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TxtReplace = New System.Windows.Forms.TextBox
        Me.TxtFind = New System.Windows.Forms.TextBox
        Me.BtCancel = New System.Windows.Forms.Button
        Me.BtReplaceAll = New System.Windows.Forms.Button
        Me.BtReplace = New System.Windows.Forms.Button
        Me.BtFind = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 90)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(102, 16)
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = "区分大小写(&C)"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TxtReplace
        '
        Me.TxtReplace.Location = New System.Drawing.Point(89, 44)
        Me.TxtReplace.Name = "TxtReplace"
        Me.TxtReplace.Size = New System.Drawing.Size(190, 21)
        Me.TxtReplace.TabIndex = 16
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(89, 14)
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(190, 21)
        Me.TxtFind.TabIndex = 15
        '
        'BtCancel
        '
        Me.BtCancel.Location = New System.Drawing.Point(288, 83)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtCancel.TabIndex = 14
        Me.BtCancel.Text = "取消"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'BtReplaceAll
        '
        Me.BtReplaceAll.Enabled = False
        Me.BtReplaceAll.Location = New System.Drawing.Point(288, 60)
        Me.BtReplaceAll.Name = "BtReplaceAll"
        Me.BtReplaceAll.Size = New System.Drawing.Size(75, 23)
        Me.BtReplaceAll.TabIndex = 13
        Me.BtReplaceAll.Text = "全部替换(&A)"
        Me.BtReplaceAll.UseVisualStyleBackColor = True
        '
        'BtReplace
        '
        Me.BtReplace.Enabled = False
        Me.BtReplace.Location = New System.Drawing.Point(288, 34)
        Me.BtReplace.Name = "BtReplace"
        Me.BtReplace.Size = New System.Drawing.Size(75, 23)
        Me.BtReplace.TabIndex = 12
        Me.BtReplace.Text = "替换(&R)"
        Me.BtReplace.UseVisualStyleBackColor = True
        '
        'BtFind
        '
        Me.BtFind.Enabled = False
        Me.BtFind.Location = New System.Drawing.Point(288, 9)
        Me.BtFind.Name = "BtFind"
        Me.BtFind.Size = New System.Drawing.Size(75, 23)
        Me.BtFind.TabIndex = 11
        Me.BtFind.Text = "查找下一个(&F)"
        Me.BtFind.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "替换为(&P)："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "查找内容(&N)："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(135, 71)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(121, 43)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "方向"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(68, 18)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "向下"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "向上"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 123)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.TxtReplace)
        Me.Controls.Add(Me.TxtFind)
        Me.Controls.Add(Me.BtCancel)
        Me.Controls.Add(Me.BtReplaceAll)
        Me.Controls.Add(Me.BtReplace)
        Me.Controls.Add(Me.BtFind)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查找替换"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtReplace As System.Windows.Forms.TextBox
    Friend WithEvents TxtFind As System.Windows.Forms.TextBox
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents BtReplaceAll As System.Windows.Forms.Button
    Friend WithEvents BtReplace As System.Windows.Forms.Button
    Friend WithEvents BtFind As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
End Class
