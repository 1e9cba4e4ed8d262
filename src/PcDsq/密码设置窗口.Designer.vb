Namespace PcDsq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 密码设置窗口
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.确定按钮 = New System.Windows.Forms.Button()
        Me.取消按钮 = New System.Windows.Forms.Button()
        Me.框架1 = New System.Windows.Forms.GroupBox()
        Me.原始密码框 = New VelraTix.密码框()
        Me.原用户名框 = New VelraTix.文本框()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.框架2 = New System.Windows.Forms.GroupBox()
        Me.再次输入框 = New VelraTix.密码框()
        Me.新密码框 = New VelraTix.密码框()
        Me.新用户名框 = New VelraTix.文本框()
        Me.Lbl5 = New System.Windows.Forms.Label()
        Me.Lbl4 = New System.Windows.Forms.Label()
        Me.Lbl3 = New System.Windows.Forms.Label()
        Me.窗口标题标签 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.关闭按钮1 = New PcDsq.关闭按钮()
        Me.框架1.SuspendLayout()
        Me.框架2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '确定按钮
        '
        Me.确定按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.确定按钮.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.确定按钮.Location = New System.Drawing.Point(74, 184)
        Me.确定按钮.Name = "确定按钮"
        Me.确定按钮.Size = New System.Drawing.Size(75, 23)
        Me.确定按钮.TabIndex = 10
        Me.确定按钮.Text = "确 定"
        Me.确定按钮.UseVisualStyleBackColor = True
        '
        '取消按钮
        '
        Me.取消按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.取消按钮.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.取消按钮.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.取消按钮.Location = New System.Drawing.Point(189, 184)
        Me.取消按钮.Name = "取消按钮"
        Me.取消按钮.Size = New System.Drawing.Size(75, 23)
        Me.取消按钮.TabIndex = 11
        Me.取消按钮.Text = "取 消"
        Me.取消按钮.UseVisualStyleBackColor = True
        '
        '框架1
        '
        Me.框架1.BackColor = System.Drawing.Color.Transparent
        Me.框架1.Controls.Add(Me.原始密码框)
        Me.框架1.Controls.Add(Me.原用户名框)
        Me.框架1.Controls.Add(Me.Lbl2)
        Me.框架1.Controls.Add(Me.Lbl1)
        Me.框架1.Location = New System.Drawing.Point(10, -2)
        Me.框架1.Name = "框架1"
        Me.框架1.Size = New System.Drawing.Size(261, 74)
        Me.框架1.TabIndex = 0
        Me.框架1.TabStop = False
        '
        '原始密码框
        '
        Me.原始密码框.BackColor = System.Drawing.Color.White
        Me.原始密码框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原始密码框.Location = New System.Drawing.Point(64, 44)
        Me.原始密码框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.原始密码框.Name = "原始密码框"
        Me.原始密码框.Size = New System.Drawing.Size(189, 23)
        Me.原始密码框.TabIndex = 7
        Me.原始密码框.TextBox.BackColor = System.Drawing.Color.White
        Me.原始密码框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.原始密码框.TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原始密码框.TextBox.Location = New System.Drawing.Point(0, 2)
        Me.原始密码框.TextBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.原始密码框.TextBox.Name = "TB"
        Me.原始密码框.TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.原始密码框.TextBox.Size = New System.Drawing.Size(163, 16)
        Me.原始密码框.TextBox.TabIndex = 4
        Me.原始密码框.TextBoxWidth = 100
        Me.原始密码框.TextHeader = ""
        Me.原始密码框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.原始密码框.是否显示水印 = False
        Me.原始密码框.最大长度 = 18
        Me.原始密码框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.原始密码框.水印文本 = "密码"
        Me.原始密码框.父控件上边距 = "1"
        Me.原始密码框.父控件左边距 = "3"
        '
        '原用户名框
        '
        Me.原用户名框.BackColor = System.Drawing.Color.White
        Me.原用户名框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原用户名框.Location = New System.Drawing.Point(64, 15)
        Me.原用户名框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.原用户名框.Name = "原用户名框"
        Me.原用户名框.Size = New System.Drawing.Size(189, 23)
        Me.原用户名框.TabIndex = 6
        Me.原用户名框.TextBox.BackColor = System.Drawing.Color.White
        Me.原用户名框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.原用户名框.TextBox.Location = New System.Drawing.Point(3, 3)
        Me.原用户名框.TextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.原用户名框.TextBox.Name = "TB"
        Me.原用户名框.TextBox.Size = New System.Drawing.Size(183, 16)
        Me.原用户名框.TextBox.TabIndex = 0
        Me.原用户名框.TextHeader = ""
        Me.原用户名框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.原用户名框.是否只读 = False
        Me.原用户名框.是否显示多行 = False
        Me.原用户名框.是否显示水印 = False
        Me.原用户名框.最大长度 = 32767
        Me.原用户名框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.原用户名框.水印文本 = ""
        '
        'Lbl2
        '
        Me.Lbl2.AutoSize = True
        Me.Lbl2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl2.Location = New System.Drawing.Point(6, 46)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(56, 17)
        Me.Lbl2.TabIndex = 3
        Me.Lbl2.Text = "原始密码"
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl1.Location = New System.Drawing.Point(6, 19)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(56, 17)
        Me.Lbl1.TabIndex = 2
        Me.Lbl1.Text = "原用户名"
        '
        '框架2
        '
        Me.框架2.BackColor = System.Drawing.Color.Transparent
        Me.框架2.Controls.Add(Me.再次输入框)
        Me.框架2.Controls.Add(Me.新密码框)
        Me.框架2.Controls.Add(Me.新用户名框)
        Me.框架2.Controls.Add(Me.Lbl5)
        Me.框架2.Controls.Add(Me.Lbl4)
        Me.框架2.Controls.Add(Me.Lbl3)
        Me.框架2.Location = New System.Drawing.Point(10, 74)
        Me.框架2.Name = "框架2"
        Me.框架2.Size = New System.Drawing.Size(261, 104)
        Me.框架2.TabIndex = 3
        Me.框架2.TabStop = False
        '
        '再次输入框
        '
        Me.再次输入框.BackColor = System.Drawing.Color.White
        Me.再次输入框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.再次输入框.Location = New System.Drawing.Point(64, 73)
        Me.再次输入框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.再次输入框.Name = "再次输入框"
        Me.再次输入框.Size = New System.Drawing.Size(189, 23)
        Me.再次输入框.TabIndex = 13
        Me.再次输入框.TextBox.BackColor = System.Drawing.Color.White
        Me.再次输入框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.再次输入框.TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.再次输入框.TextBox.Location = New System.Drawing.Point(0, 2)
        Me.再次输入框.TextBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.再次输入框.TextBox.Name = "TB"
        Me.再次输入框.TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.再次输入框.TextBox.Size = New System.Drawing.Size(163, 16)
        Me.再次输入框.TextBox.TabIndex = 4
        Me.再次输入框.TextBoxWidth = 100
        Me.再次输入框.TextHeader = ""
        Me.再次输入框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.再次输入框.是否显示水印 = False
        Me.再次输入框.最大长度 = 18
        Me.再次输入框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.再次输入框.水印文本 = "密码"
        Me.再次输入框.父控件上边距 = "77"
        Me.再次输入框.父控件左边距 = "3"
        '
        '新密码框
        '
        Me.新密码框.BackColor = System.Drawing.Color.White
        Me.新密码框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.新密码框.Location = New System.Drawing.Point(64, 44)
        Me.新密码框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.新密码框.Name = "新密码框"
        Me.新密码框.Size = New System.Drawing.Size(189, 23)
        Me.新密码框.TabIndex = 12
        Me.新密码框.TextBox.BackColor = System.Drawing.Color.White
        Me.新密码框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.新密码框.TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.新密码框.TextBox.Location = New System.Drawing.Point(0, 2)
        Me.新密码框.TextBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.新密码框.TextBox.Name = "TB"
        Me.新密码框.TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.新密码框.TextBox.Size = New System.Drawing.Size(163, 16)
        Me.新密码框.TextBox.TabIndex = 4
        Me.新密码框.TextBoxWidth = 100
        Me.新密码框.TextHeader = ""
        Me.新密码框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.新密码框.是否显示水印 = False
        Me.新密码框.最大长度 = 18
        Me.新密码框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.新密码框.水印文本 = "密码"
        Me.新密码框.父控件上边距 = "77"
        Me.新密码框.父控件左边距 = "3"
        '
        '新用户名框
        '
        Me.新用户名框.BackColor = System.Drawing.Color.White
        Me.新用户名框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.新用户名框.Location = New System.Drawing.Point(64, 15)
        Me.新用户名框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.新用户名框.Name = "新用户名框"
        Me.新用户名框.Size = New System.Drawing.Size(189, 23)
        Me.新用户名框.TabIndex = 11
        Me.新用户名框.TextBox.BackColor = System.Drawing.Color.White
        Me.新用户名框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.新用户名框.TextBox.Location = New System.Drawing.Point(3, 3)
        Me.新用户名框.TextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.新用户名框.TextBox.Name = "TB"
        Me.新用户名框.TextBox.Size = New System.Drawing.Size(183, 16)
        Me.新用户名框.TextBox.TabIndex = 0
        Me.新用户名框.TextHeader = ""
        Me.新用户名框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.新用户名框.是否只读 = False
        Me.新用户名框.是否显示多行 = False
        Me.新用户名框.是否显示水印 = False
        Me.新用户名框.最大长度 = 32767
        Me.新用户名框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.新用户名框.水印文本 = ""
        '
        'Lbl5
        '
        Me.Lbl5.AutoSize = True
        Me.Lbl5.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl5.Location = New System.Drawing.Point(6, 76)
        Me.Lbl5.Name = "Lbl5"
        Me.Lbl5.Size = New System.Drawing.Size(56, 17)
        Me.Lbl5.TabIndex = 5
        Me.Lbl5.Text = "再次输入"
        '
        'Lbl4
        '
        Me.Lbl4.AutoSize = True
        Me.Lbl4.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl4.Location = New System.Drawing.Point(18, 47)
        Me.Lbl4.Name = "Lbl4"
        Me.Lbl4.Size = New System.Drawing.Size(44, 17)
        Me.Lbl4.TabIndex = 4
        Me.Lbl4.Text = "新密码"
        '
        'Lbl3
        '
        Me.Lbl3.AutoSize = True
        Me.Lbl3.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl3.Location = New System.Drawing.Point(6, 19)
        Me.Lbl3.Name = "Lbl3"
        Me.Lbl3.Size = New System.Drawing.Size(56, 17)
        Me.Lbl3.TabIndex = 3
        Me.Lbl3.Text = "新用户名"
        '
        '窗口标题标签
        '
        Me.窗口标题标签.AutoSize = True
        Me.窗口标题标签.BackColor = System.Drawing.Color.Transparent
        Me.窗口标题标签.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.窗口标题标签.Location = New System.Drawing.Point(9, 7)
        Me.窗口标题标签.Name = "窗口标题标签"
        Me.窗口标题标签.Size = New System.Drawing.Size(56, 17)
        Me.窗口标题标签.TabIndex = 13
        Me.窗口标题标签.Text = "密码设置"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.框架1)
        Me.Panel1.Controls.Add(Me.确定按钮)
        Me.Panel1.Controls.Add(Me.取消按钮)
        Me.Panel1.Controls.Add(Me.框架2)
        Me.Panel1.Location = New System.Drawing.Point(0, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 216)
        Me.Panel1.TabIndex = 5
        '
        '关闭按钮1
        '
        Me.关闭按钮1.BackColor = System.Drawing.Color.Transparent
        Me.关闭按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.关闭按钮1.Location = New System.Drawing.Point(247, 0)
        Me.关闭按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.关闭按钮1.Name = "关闭按钮1"
        Me.关闭按钮1.Size = New System.Drawing.Size(35, 30)
        Me.关闭按钮1.TabIndex = 14
        '
        '密码设置窗口
        '
        Me.AcceptButton = Me.确定按钮
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CancelButton = Me.取消按钮
        Me.ClientSize = New System.Drawing.Size(281, 249)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.关闭按钮1)
        Me.Controls.Add(Me.窗口标题标签)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "密码设置窗口"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "密码设置"
        Me.框架1.ResumeLayout(False)
        Me.框架1.PerformLayout()
        Me.框架2.ResumeLayout(False)
        Me.框架2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 确定按钮 As System.Windows.Forms.Button
    Friend WithEvents 取消按钮 As System.Windows.Forms.Button
    Friend WithEvents 框架1 As System.Windows.Forms.GroupBox
    Friend WithEvents 框架2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents Lbl1 As System.Windows.Forms.Label
    Friend WithEvents Lbl5 As System.Windows.Forms.Label
    Friend WithEvents Lbl4 As System.Windows.Forms.Label
    Friend WithEvents Lbl3 As System.Windows.Forms.Label
    Friend WithEvents 窗口标题标签 As System.Windows.Forms.Label
    Friend WithEvents 关闭按钮1 As 关闭按钮
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 原始密码框 As VelraTix.密码框
    Friend WithEvents 原用户名框 As VelraTix.文本框
    Friend WithEvents 再次输入框 As VelraTix.密码框
    Friend WithEvents 新密码框 As VelraTix.密码框
    Friend WithEvents 新用户名框 As VelraTix.文本框
End Class
End Namespace
