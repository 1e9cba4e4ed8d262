Namespace PcDsq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 登录窗口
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
        Me.取消按钮 = New System.Windows.Forms.Button()
        Me.登录按钮 = New System.Windows.Forms.Button()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.框架1 = New System.Windows.Forms.GroupBox()
        Me.原始密码框 = New VelraTix.密码框()
        Me.原用户名框 = New VelraTix.文本框()
        Me.Lbl3 = New System.Windows.Forms.Label()
        Me.工具提示控件 = New System.Windows.Forms.ToolTip(Me.components)
        Me.窗口标题标签 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.关闭按钮1 = New PcDsq.关闭按钮()
        Me.框架1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '取消按钮
        '
        Me.取消按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.取消按钮.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.取消按钮.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.取消按钮.Location = New System.Drawing.Point(188, 124)
        Me.取消按钮.Name = "取消按钮"
        Me.取消按钮.Size = New System.Drawing.Size(75, 23)
        Me.取消按钮.TabIndex = 10
        Me.取消按钮.Text = "取  消"
        Me.取消按钮.UseVisualStyleBackColor = True
        '
        '登录按钮
        '
        Me.登录按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.登录按钮.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.登录按钮.Location = New System.Drawing.Point(73, 124)
        Me.登录按钮.Name = "登录按钮"
        Me.登录按钮.Size = New System.Drawing.Size(75, 23)
        Me.登录按钮.TabIndex = 10
        Me.登录按钮.Text = "登  录"
        Me.登录按钮.UseVisualStyleBackColor = True
        '
        'Lbl2
        '
        Me.Lbl2.AutoSize = True
        Me.Lbl2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl2.Location = New System.Drawing.Point(25, 65)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(32, 17)
        Me.Lbl2.TabIndex = 7
        Me.Lbl2.Text = "密码"
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl1.Location = New System.Drawing.Point(13, 23)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(44, 17)
        Me.Lbl1.TabIndex = 6
        Me.Lbl1.Text = "用户名"
        '
        '框架1
        '
        Me.框架1.Controls.Add(Me.原始密码框)
        Me.框架1.Controls.Add(Me.原用户名框)
        Me.框架1.Controls.Add(Me.Lbl3)
        Me.框架1.Controls.Add(Me.Lbl1)
        Me.框架1.Controls.Add(Me.Lbl2)
        Me.框架1.Location = New System.Drawing.Point(10, -1)
        Me.框架1.Name = "框架1"
        Me.框架1.Size = New System.Drawing.Size(263, 115)
        Me.框架1.TabIndex = 0
        Me.框架1.TabStop = False
        '
        '原始密码框
        '
        Me.原始密码框.BackColor = System.Drawing.Color.White
        Me.原始密码框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原始密码框.Location = New System.Drawing.Point(63, 61)
        Me.原始密码框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.原始密码框.Name = "原始密码框"
        Me.原始密码框.Size = New System.Drawing.Size(190, 23)
        Me.原始密码框.TabIndex = 14
        Me.原始密码框.TextBox.BackColor = System.Drawing.Color.White
        Me.原始密码框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.原始密码框.TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原始密码框.TextBox.Location = New System.Drawing.Point(0, 2)
        Me.原始密码框.TextBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.原始密码框.TextBox.Name = "TB"
        Me.原始密码框.TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.原始密码框.TextBox.Size = New System.Drawing.Size(164, 16)
        Me.原始密码框.TextBox.TabIndex = 4
        Me.原始密码框.TextBoxWidth = 100
        Me.原始密码框.TextHeader = ""
        Me.原始密码框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.原始密码框.是否显示水印 = False
        Me.原始密码框.最大长度 = 18
        Me.原始密码框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.原始密码框.水印文本 = "密码"
        Me.原始密码框.父控件上边距 = "2"
        Me.原始密码框.父控件左边距 = "2"
        '
        '原用户名框
        '
        Me.原用户名框.BackColor = System.Drawing.Color.White
        Me.原用户名框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原用户名框.Location = New System.Drawing.Point(63, 21)
        Me.原用户名框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.原用户名框.Name = "原用户名框"
        Me.原用户名框.Size = New System.Drawing.Size(190, 23)
        Me.原用户名框.TabIndex = 13
        Me.原用户名框.TextBox.BackColor = System.Drawing.Color.White
        Me.原用户名框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.原用户名框.TextBox.Location = New System.Drawing.Point(3, 3)
        Me.原用户名框.TextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.原用户名框.TextBox.Name = "TB"
        Me.原用户名框.TextBox.Size = New System.Drawing.Size(184, 16)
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
        'Lbl3
        '
        Me.Lbl3.AutoSize = True
        Me.Lbl3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl3.ForeColor = System.Drawing.Color.Blue
        Me.Lbl3.Location = New System.Drawing.Point(61, 91)
        Me.Lbl3.Name = "Lbl3"
        Me.Lbl3.Size = New System.Drawing.Size(53, 12)
        Me.Lbl3.TabIndex = 10
        Me.Lbl3.Text = "屏幕键盘"
        Me.工具提示控件.SetToolTip(Me.Lbl3, "打开屏幕键盘")
        '
        '工具提示控件
        '
        Me.工具提示控件.AutomaticDelay = 50
        Me.工具提示控件.AutoPopDelay = 10000
        Me.工具提示控件.InitialDelay = 50
        Me.工具提示控件.ReshowDelay = 10
        '
        '窗口标题标签
        '
        Me.窗口标题标签.AutoSize = True
        Me.窗口标题标签.BackColor = System.Drawing.Color.Transparent
        Me.窗口标题标签.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.窗口标题标签.Location = New System.Drawing.Point(8, 7)
        Me.窗口标题标签.Name = "窗口标题标签"
        Me.窗口标题标签.Size = New System.Drawing.Size(56, 17)
        Me.窗口标题标签.TabIndex = 13
        Me.窗口标题标签.Text = "系统登录"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.框架1)
        Me.Panel1.Controls.Add(Me.取消按钮)
        Me.Panel1.Controls.Add(Me.登录按钮)
        Me.Panel1.Location = New System.Drawing.Point(0, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(283, 161)
        Me.Panel1.TabIndex = 14
        '
        '关闭按钮1
        '
        Me.关闭按钮1.BackColor = System.Drawing.Color.Transparent
        Me.关闭按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.关闭按钮1.Location = New System.Drawing.Point(249, 0)
        Me.关闭按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.关闭按钮1.Name = "关闭按钮1"
        Me.关闭按钮1.Size = New System.Drawing.Size(35, 30)
        Me.关闭按钮1.TabIndex = 11
        '
        '登录窗口
        '
        Me.AcceptButton = Me.登录按钮
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CancelButton = Me.取消按钮
        Me.ClientSize = New System.Drawing.Size(283, 192)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.窗口标题标签)
        Me.Controls.Add(Me.关闭按钮1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "登录窗口"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统登录"
        Me.TopMost = True
        Me.框架1.ResumeLayout(False)
        Me.框架1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 取消按钮 As System.Windows.Forms.Button
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents Lbl1 As System.Windows.Forms.Label
    Friend WithEvents 框架1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl3 As System.Windows.Forms.Label
    Friend WithEvents 登录按钮 As System.Windows.Forms.Button
    Private WithEvents 工具提示控件 As System.Windows.Forms.ToolTip
    Friend WithEvents 关闭按钮1 As 关闭按钮
    Friend WithEvents 窗口标题标签 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 原始密码框 As VelraTix.密码框
    Friend WithEvents 原用户名框 As VelraTix.文本框

End Class
End Namespace
