Namespace PcDsq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 修改命令窗口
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

    '必需的设计器变量。
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.确定按钮 = New System.Windows.Forms.Button()
        Me.取消按钮 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.窗口标题标签 = New System.Windows.Forms.Label()
        Me.关闭按钮1 = New PcDsq.关闭按钮()
        Me.新命令文本框 = New VelraTix.文本框()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '确定按钮
        '
        Me.确定按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.确定按钮.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.确定按钮.Location = New System.Drawing.Point(15, 69)
        Me.确定按钮.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.确定按钮.Name = "确定按钮"
        Me.确定按钮.Size = New System.Drawing.Size(71, 31)
        Me.确定按钮.TabIndex = 0
        Me.确定按钮.Text = "确 定"
        Me.确定按钮.UseVisualStyleBackColor = True
        '
        '取消按钮
        '
        Me.取消按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.取消按钮.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.取消按钮.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.取消按钮.Location = New System.Drawing.Point(142, 69)
        Me.取消按钮.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.取消按钮.Name = "取消按钮"
        Me.取消按钮.Size = New System.Drawing.Size(71, 31)
        Me.取消按钮.TabIndex = 1
        Me.取消按钮.Text = "取 消"
        Me.取消按钮.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请输入新的程序运行命令："
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.新命令文本框)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.确定按钮)
        Me.Panel1.Controls.Add(Me.取消按钮)
        Me.Panel1.Location = New System.Drawing.Point(0, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 115)
        Me.Panel1.TabIndex = 13
        '
        '窗口标题标签
        '
        Me.窗口标题标签.AutoSize = True
        Me.窗口标题标签.BackColor = System.Drawing.Color.Transparent
        Me.窗口标题标签.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.窗口标题标签.Location = New System.Drawing.Point(7, 8)
        Me.窗口标题标签.Name = "窗口标题标签"
        Me.窗口标题标签.Size = New System.Drawing.Size(56, 17)
        Me.窗口标题标签.TabIndex = 14
        Me.窗口标题标签.Text = "命令设置"
        '
        '关闭按钮1
        '
        Me.关闭按钮1.BackColor = System.Drawing.Color.Transparent
        Me.关闭按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.关闭按钮1.Location = New System.Drawing.Point(197, 0)
        Me.关闭按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.关闭按钮1.Name = "关闭按钮1"
        Me.关闭按钮1.Size = New System.Drawing.Size(35, 30)
        Me.关闭按钮1.TabIndex = 11
        '
        '新命令文本框
        '
        Me.新命令文本框.BackColor = System.Drawing.Color.White
        Me.新命令文本框.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.新命令文本框.Location = New System.Drawing.Point(15, 34)
        Me.新命令文本框.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.新命令文本框.Name = "新命令文本框"
        Me.新命令文本框.Size = New System.Drawing.Size(199, 23)
        Me.新命令文本框.TabIndex = 2
        '
        '新命令文本框.TextBox
        '
        Me.新命令文本框.TextBox.BackColor = System.Drawing.Color.White
        Me.新命令文本框.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.新命令文本框.TextBox.Location = New System.Drawing.Point(3, 3)
        Me.新命令文本框.TextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.新命令文本框.TextBox.Name = "TB"
        Me.新命令文本框.TextBox.Size = New System.Drawing.Size(94, 16)
        Me.新命令文本框.TextBox.TabIndex = 0
        Me.新命令文本框.TextHeader = ""
        Me.新命令文本框.无焦点边框颜色 = System.Drawing.Color.DarkGray
        Me.新命令文本框.是否只读 = False
        Me.新命令文本框.是否显示多行 = False
        Me.新命令文本框.是否显示水印 = True
        Me.新命令文本框.最大长度 = 32767
        Me.新命令文本框.有焦点边框颜色 = System.Drawing.Color.Blue
        Me.新命令文本框.水印文本 = "例如：RunDSQ"
        '
        '修改命令窗口
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CancelButton = Me.取消按钮
        Me.ClientSize = New System.Drawing.Size(230, 147)
        Me.Controls.Add(Me.窗口标题标签)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.关闭按钮1)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "修改命令窗口"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "修改运行命令"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 确定按钮 As System.Windows.Forms.Button
    Friend WithEvents 取消按钮 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 关闭按钮1 As PcDsq.关闭按钮
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 窗口标题标签 As System.Windows.Forms.Label
    Friend WithEvents 新命令文本框 As VelraTix.文本框
End Class
End Namespace
