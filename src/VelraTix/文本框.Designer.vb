Namespace VelraTix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class 文本框
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TB = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TB
        '
        Me.TB.BackColor = System.Drawing.Color.White
        Me.TB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB.Location = New System.Drawing.Point(3, 3)
        Me.TB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB.Name = "TB"
        Me.TB.Size = New System.Drawing.Size(94, 16)
        Me.TB.TabIndex = 0
        '
        '文本框
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TB)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "文本框"
        Me.Size = New System.Drawing.Size(100, 23)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TB As System.Windows.Forms.TextBox
End Class
End Namespace
