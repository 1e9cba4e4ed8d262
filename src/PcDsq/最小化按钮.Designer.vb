Namespace PcDsq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 最小化按钮
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    ''Windows 窗体设计器所必需的   
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.max_tmrHover = New System.Windows.Forms.Timer(Me.components)
        Me.max_tmrDown = New System.Windows.Forms.Timer(Me.components)
        Me.max_tmrLeave = New System.Windows.Forms.Timer(Me.components)
        Me.工具提示控件 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        '工具提示控件
        '
        Me.工具提示控件.AutomaticDelay = 50
        Me.工具提示控件.AutoPopDelay = 10000
        Me.工具提示控件.InitialDelay = 500
        Me.工具提示控件.ReshowDelay = 10
        '
        '最小化按钮
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "最小化按钮"
        Me.Size = New System.Drawing.Size(34, 30)
        Me.工具提示控件.SetToolTip(Me, "最小化")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents max_tmrHover As System.Windows.Forms.Timer
    Friend WithEvents max_tmrDown As System.Windows.Forms.Timer
    Friend WithEvents max_tmrLeave As System.Windows.Forms.Timer
    Private WithEvents 工具提示控件 As System.Windows.Forms.ToolTip

End Class
End Namespace
