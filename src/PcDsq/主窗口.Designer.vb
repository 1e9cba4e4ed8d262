Namespace PcDsq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 主窗口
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
        Me.窗口标题标签 = New System.Windows.Forms.Label()
        Me.换皮肤1 = New PcDsq.换皮肤()
        Me.设置按钮1 = New PcDsq.设置按钮()
        Me.最小化按钮1 = New PcDsq.最小化按钮()
        Me.最大化按钮1 = New PcDsq.最大化按钮()
        Me.关闭按钮1 = New PcDsq.关闭按钮()
        Me.LCD数字1 = New PcDsq.LCD数字()
        Me.SuspendLayout()
        '
        '窗口标题标签
        '
        Me.窗口标题标签.AutoSize = True
        Me.窗口标题标签.BackColor = System.Drawing.Color.Transparent
        Me.窗口标题标签.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.窗口标题标签.Location = New System.Drawing.Point(8, 7)
        Me.窗口标题标签.Name = "窗口标题标签"
        Me.窗口标题标签.Size = New System.Drawing.Size(68, 17)
        Me.窗口标题标签.TabIndex = 0
        Me.窗口标题标签.Text = "电脑定时器"
        '
        '换皮肤1
        '
        Me.换皮肤1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.换皮肤1.BackColor = System.Drawing.Color.Transparent
        Me.换皮肤1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.换皮肤1.Location = New System.Drawing.Point(309, 0)
        Me.换皮肤1.Margin = New System.Windows.Forms.Padding(0)
        Me.换皮肤1.Name = "换皮肤1"
        Me.换皮肤1.Size = New System.Drawing.Size(34, 30)
        Me.换皮肤1.TabIndex = 1
        '
        '设置按钮1
        '
        Me.设置按钮1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.设置按钮1.BackColor = System.Drawing.Color.Transparent
        Me.设置按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.设置按钮1.Location = New System.Drawing.Point(343, 0)
        Me.设置按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.设置按钮1.Name = "设置按钮1"
        Me.设置按钮1.Size = New System.Drawing.Size(34, 30)
        Me.设置按钮1.TabIndex = 2
        '
        '最小化按钮1
        '
        Me.最小化按钮1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.最小化按钮1.BackColor = System.Drawing.Color.Transparent
        Me.最小化按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.最小化按钮1.Location = New System.Drawing.Point(377, 0)
        Me.最小化按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.最小化按钮1.Name = "最小化按钮1"
        Me.最小化按钮1.Size = New System.Drawing.Size(34, 30)
        Me.最小化按钮1.TabIndex = 3
        '
        '最大化按钮1
        '
        Me.最大化按钮1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.最大化按钮1.BackColor = System.Drawing.Color.Transparent
        Me.最大化按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.最大化按钮1.Location = New System.Drawing.Point(411, 0)
        Me.最大化按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.最大化按钮1.Name = "最大化按钮1"
        Me.最大化按钮1.Size = New System.Drawing.Size(34, 30)
        Me.最大化按钮1.TabIndex = 4
        '
        '关闭按钮1
        '
        Me.关闭按钮1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.关闭按钮1.BackColor = System.Drawing.Color.Transparent
        Me.关闭按钮1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.关闭按钮1.Location = New System.Drawing.Point(445, 0)
        Me.关闭按钮1.Margin = New System.Windows.Forms.Padding(0)
        Me.关闭按钮1.Name = "关闭按钮1"
        Me.关闭按钮1.Size = New System.Drawing.Size(35, 30)
        Me.关闭按钮1.TabIndex = 5
        '
        'LCD数字1
        '
        Me.LCD数字1.BackColor = System.Drawing.Color.Transparent
        Me.LCD数字1.Location = New System.Drawing.Point(10, 45)
        Me.LCD数字1.Name = "LCD数字1"
        Me.LCD数字1.Size = New System.Drawing.Size(459, 39)
        Me.LCD数字1.TabIndex = 6
        '
        '主窗口
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ClientSize = New System.Drawing.Size(480, 100)
        Me.Controls.Add(Me.LCD数字1)
        Me.Controls.Add(Me.换皮肤1)
        Me.Controls.Add(Me.设置按钮1)
        Me.Controls.Add(Me.最小化按钮1)
        Me.Controls.Add(Me.最大化按钮1)
        Me.Controls.Add(Me.关闭按钮1)
        Me.Controls.Add(Me.窗口标题标签)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "主窗口"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "电脑定时器"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 窗口标题标签 As System.Windows.Forms.Label
    Friend WithEvents 换皮肤1 As PcDsq.换皮肤
    Friend WithEvents 设置按钮1 As PcDsq.设置按钮
    Friend WithEvents 最小化按钮1 As PcDsq.最小化按钮
    Friend WithEvents 最大化按钮1 As PcDsq.最大化按钮
    Friend WithEvents 关闭按钮1 As PcDsq.关闭按钮
    Friend WithEvents LCD数字1 As PcDsq.LCD数字
End Class
End Namespace
