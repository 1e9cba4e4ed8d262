Namespace VelraTix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 小软键盘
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
        Me.删除按钮 = New System.Windows.Forms.Button()
        Me.Btn11 = New System.Windows.Forms.Button()
        Me.Btn10 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.大小写按钮 = New System.Windows.Forms.Button()
        Me.Btn21 = New System.Windows.Forms.Button()
        Me.Btn20 = New System.Windows.Forms.Button()
        Me.Btn19 = New System.Windows.Forms.Button()
        Me.Btn18 = New System.Windows.Forms.Button()
        Me.Btn17 = New System.Windows.Forms.Button()
        Me.Btn16 = New System.Windows.Forms.Button()
        Me.Btn15 = New System.Windows.Forms.Button()
        Me.Btn14 = New System.Windows.Forms.Button()
        Me.Btn13 = New System.Windows.Forms.Button()
        Me.Btn12 = New System.Windows.Forms.Button()
        Me.Shift按钮 = New System.Windows.Forms.Button()
        Me.Btn34 = New System.Windows.Forms.Button()
        Me.Btn32 = New System.Windows.Forms.Button()
        Me.Btn31 = New System.Windows.Forms.Button()
        Me.Btn30 = New System.Windows.Forms.Button()
        Me.Btn29 = New System.Windows.Forms.Button()
        Me.Btn28 = New System.Windows.Forms.Button()
        Me.Btn27 = New System.Windows.Forms.Button()
        Me.Btn26 = New System.Windows.Forms.Button()
        Me.Btn25 = New System.Windows.Forms.Button()
        Me.Btn24 = New System.Windows.Forms.Button()
        Me.Btn23 = New System.Windows.Forms.Button()
        Me.Btn22 = New System.Windows.Forms.Button()
        Me.Btn47 = New System.Windows.Forms.Button()
        Me.Btn45 = New System.Windows.Forms.Button()
        Me.Btn44 = New System.Windows.Forms.Button()
        Me.Btn43 = New System.Windows.Forms.Button()
        Me.Btn42 = New System.Windows.Forms.Button()
        Me.Btn41 = New System.Windows.Forms.Button()
        Me.Btn40 = New System.Windows.Forms.Button()
        Me.Btn39 = New System.Windows.Forms.Button()
        Me.Btn38 = New System.Windows.Forms.Button()
        Me.Btn37 = New System.Windows.Forms.Button()
        Me.Btn36 = New System.Windows.Forms.Button()
        Me.Btn35 = New System.Windows.Forms.Button()
        Me.Btn46 = New System.Windows.Forms.Button()
        Me.Btn33 = New System.Windows.Forms.Button()
        Me.大小写监视时钟 = New System.Windows.Forms.Timer(Me.components)
        Me.工具提示控件 = New System.Windows.Forms.ToolTip(Me.components)
        Me.关闭 = New System.Windows.Forms.Label()
        Me.焦点按钮 = New System.Windows.Forms.Button()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '删除按钮
        '
        Me.删除按钮.Cursor = System.Windows.Forms.Cursors.Default
        Me.删除按钮.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.删除按钮.Location = New System.Drawing.Point(303, 3)
        Me.删除按钮.Name = "删除按钮"
        Me.删除按钮.Size = New System.Drawing.Size(43, 26)
        Me.删除按钮.TabIndex = 48
        Me.删除按钮.Text = "←"
        Me.删除按钮.UseVisualStyleBackColor = True
        '
        'Btn11
        '
        Me.Btn11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn11.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn11.Location = New System.Drawing.Point(276, 3)
        Me.Btn11.Name = "Btn11"
        Me.Btn11.Size = New System.Drawing.Size(27, 26)
        Me.Btn11.TabIndex = 11
        Me.Btn11.UseVisualStyleBackColor = True
        '
        'Btn10
        '
        Me.Btn10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn10.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn10.Location = New System.Drawing.Point(249, 3)
        Me.Btn10.Name = "Btn10"
        Me.Btn10.Size = New System.Drawing.Size(27, 26)
        Me.Btn10.TabIndex = 10
        Me.Btn10.UseVisualStyleBackColor = True
        '
        'Btn9
        '
        Me.Btn9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn9.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn9.Location = New System.Drawing.Point(222, 3)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Size = New System.Drawing.Size(27, 26)
        Me.Btn9.TabIndex = 9
        Me.Btn9.UseVisualStyleBackColor = True
        '
        'Btn8
        '
        Me.Btn8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn8.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn8.Location = New System.Drawing.Point(195, 3)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(27, 26)
        Me.Btn8.TabIndex = 8
        Me.Btn8.UseVisualStyleBackColor = True
        '
        'Btn7
        '
        Me.Btn7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn7.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn7.Location = New System.Drawing.Point(168, 3)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(27, 26)
        Me.Btn7.TabIndex = 7
        Me.Btn7.UseVisualStyleBackColor = True
        '
        'Btn6
        '
        Me.Btn6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn6.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn6.Location = New System.Drawing.Point(141, 3)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(27, 26)
        Me.Btn6.TabIndex = 6
        Me.Btn6.UseVisualStyleBackColor = True
        '
        'Btn5
        '
        Me.Btn5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn5.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn5.Location = New System.Drawing.Point(114, 3)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(27, 26)
        Me.Btn5.TabIndex = 5
        Me.Btn5.UseVisualStyleBackColor = True
        '
        'Btn4
        '
        Me.Btn4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn4.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn4.Location = New System.Drawing.Point(87, 3)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(27, 26)
        Me.Btn4.TabIndex = 4
        Me.Btn4.UseVisualStyleBackColor = True
        '
        'Btn3
        '
        Me.Btn3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn3.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn3.Location = New System.Drawing.Point(60, 3)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(27, 26)
        Me.Btn3.TabIndex = 3
        Me.Btn3.UseVisualStyleBackColor = True
        '
        'Btn2
        '
        Me.Btn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn2.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn2.Location = New System.Drawing.Point(33, 3)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(27, 26)
        Me.Btn2.TabIndex = 2
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn1.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn1.Location = New System.Drawing.Point(6, 3)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(27, 26)
        Me.Btn1.TabIndex = 1
        Me.Btn1.UseVisualStyleBackColor = True
        '
        '大小写按钮
        '
        Me.大小写按钮.Cursor = System.Windows.Forms.Cursors.Default
        Me.大小写按钮.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.大小写按钮.Font = New System.Drawing.Font("微软雅黑", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.大小写按钮.Location = New System.Drawing.Point(295, 29)
        Me.大小写按钮.Name = "大小写按钮"
        Me.大小写按钮.Size = New System.Drawing.Size(67, 26)
        Me.大小写按钮.TabIndex = 50
        Me.大小写按钮.Text = "Caps Lock"
        Me.大小写按钮.UseVisualStyleBackColor = True
        '
        'Btn21
        '
        Me.Btn21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn21.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn21.Location = New System.Drawing.Point(270, 29)
        Me.Btn21.Name = "Btn21"
        Me.Btn21.Size = New System.Drawing.Size(25, 26)
        Me.Btn21.TabIndex = 21
        Me.Btn21.UseVisualStyleBackColor = True
        '
        'Btn20
        '
        Me.Btn20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn20.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn20.Location = New System.Drawing.Point(245, 29)
        Me.Btn20.Name = "Btn20"
        Me.Btn20.Size = New System.Drawing.Size(25, 26)
        Me.Btn20.TabIndex = 20
        Me.Btn20.UseVisualStyleBackColor = True
        '
        'Btn19
        '
        Me.Btn19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn19.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn19.Location = New System.Drawing.Point(220, 29)
        Me.Btn19.Name = "Btn19"
        Me.Btn19.Size = New System.Drawing.Size(25, 26)
        Me.Btn19.TabIndex = 19
        Me.Btn19.UseVisualStyleBackColor = True
        '
        'Btn18
        '
        Me.Btn18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn18.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn18.Location = New System.Drawing.Point(195, 29)
        Me.Btn18.Name = "Btn18"
        Me.Btn18.Size = New System.Drawing.Size(25, 26)
        Me.Btn18.TabIndex = 18
        Me.Btn18.UseVisualStyleBackColor = True
        '
        'Btn17
        '
        Me.Btn17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn17.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn17.Location = New System.Drawing.Point(169, 29)
        Me.Btn17.Name = "Btn17"
        Me.Btn17.Size = New System.Drawing.Size(26, 26)
        Me.Btn17.TabIndex = 17
        Me.Btn17.UseVisualStyleBackColor = True
        '
        'Btn16
        '
        Me.Btn16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn16.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn16.Location = New System.Drawing.Point(143, 29)
        Me.Btn16.Name = "Btn16"
        Me.Btn16.Size = New System.Drawing.Size(26, 26)
        Me.Btn16.TabIndex = 16
        Me.Btn16.UseVisualStyleBackColor = True
        '
        'Btn15
        '
        Me.Btn15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn15.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn15.Location = New System.Drawing.Point(118, 29)
        Me.Btn15.Name = "Btn15"
        Me.Btn15.Size = New System.Drawing.Size(25, 26)
        Me.Btn15.TabIndex = 15
        Me.Btn15.UseVisualStyleBackColor = True
        '
        'Btn14
        '
        Me.Btn14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn14.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn14.Location = New System.Drawing.Point(93, 29)
        Me.Btn14.Name = "Btn14"
        Me.Btn14.Size = New System.Drawing.Size(25, 26)
        Me.Btn14.TabIndex = 14
        Me.Btn14.UseVisualStyleBackColor = True
        '
        'Btn13
        '
        Me.Btn13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn13.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn13.Location = New System.Drawing.Point(68, 29)
        Me.Btn13.Name = "Btn13"
        Me.Btn13.Size = New System.Drawing.Size(25, 26)
        Me.Btn13.TabIndex = 13
        Me.Btn13.UseVisualStyleBackColor = True
        '
        'Btn12
        '
        Me.Btn12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn12.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn12.Location = New System.Drawing.Point(43, 29)
        Me.Btn12.Name = "Btn12"
        Me.Btn12.Size = New System.Drawing.Size(25, 26)
        Me.Btn12.TabIndex = 12
        Me.Btn12.UseVisualStyleBackColor = True
        '
        'Shift按钮
        '
        Me.Shift按钮.Cursor = System.Windows.Forms.Cursors.Default
        Me.Shift按钮.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.Shift按钮.Font = New System.Drawing.Font("微软雅黑", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Shift按钮.Location = New System.Drawing.Point(1, 29)
        Me.Shift按钮.Name = "Shift按钮"
        Me.Shift按钮.Size = New System.Drawing.Size(42, 26)
        Me.Shift按钮.TabIndex = 49
        Me.Shift按钮.Text = "Shift"
        Me.Shift按钮.UseVisualStyleBackColor = True
        '
        'Btn34
        '
        Me.Btn34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn34.Font = New System.Drawing.Font("微软雅黑", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn34.Location = New System.Drawing.Point(330, 55)
        Me.Btn34.Name = "Btn34"
        Me.Btn34.Size = New System.Drawing.Size(27, 26)
        Me.Btn34.TabIndex = 34
        Me.Btn34.UseVisualStyleBackColor = True
        '
        'Btn32
        '
        Me.Btn32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn32.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn32.Location = New System.Drawing.Point(276, 55)
        Me.Btn32.Name = "Btn32"
        Me.Btn32.Size = New System.Drawing.Size(27, 26)
        Me.Btn32.TabIndex = 32
        Me.Btn32.UseVisualStyleBackColor = True
        '
        'Btn31
        '
        Me.Btn31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn31.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn31.Location = New System.Drawing.Point(249, 55)
        Me.Btn31.Name = "Btn31"
        Me.Btn31.Size = New System.Drawing.Size(27, 26)
        Me.Btn31.TabIndex = 31
        Me.Btn31.UseVisualStyleBackColor = True
        '
        'Btn30
        '
        Me.Btn30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn30.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn30.Location = New System.Drawing.Point(222, 55)
        Me.Btn30.Name = "Btn30"
        Me.Btn30.Size = New System.Drawing.Size(27, 26)
        Me.Btn30.TabIndex = 30
        Me.Btn30.UseVisualStyleBackColor = True
        '
        'Btn29
        '
        Me.Btn29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn29.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn29.Location = New System.Drawing.Point(195, 55)
        Me.Btn29.Name = "Btn29"
        Me.Btn29.Size = New System.Drawing.Size(27, 26)
        Me.Btn29.TabIndex = 29
        Me.Btn29.UseVisualStyleBackColor = True
        '
        'Btn28
        '
        Me.Btn28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn28.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn28.Location = New System.Drawing.Point(168, 55)
        Me.Btn28.Name = "Btn28"
        Me.Btn28.Size = New System.Drawing.Size(27, 26)
        Me.Btn28.TabIndex = 28
        Me.Btn28.UseVisualStyleBackColor = True
        '
        'Btn27
        '
        Me.Btn27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn27.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn27.Location = New System.Drawing.Point(141, 55)
        Me.Btn27.Name = "Btn27"
        Me.Btn27.Size = New System.Drawing.Size(27, 26)
        Me.Btn27.TabIndex = 27
        Me.Btn27.UseVisualStyleBackColor = True
        '
        'Btn26
        '
        Me.Btn26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn26.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn26.Location = New System.Drawing.Point(114, 55)
        Me.Btn26.Name = "Btn26"
        Me.Btn26.Size = New System.Drawing.Size(27, 26)
        Me.Btn26.TabIndex = 26
        Me.Btn26.UseVisualStyleBackColor = True
        '
        'Btn25
        '
        Me.Btn25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn25.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn25.Location = New System.Drawing.Point(87, 55)
        Me.Btn25.Name = "Btn25"
        Me.Btn25.Size = New System.Drawing.Size(27, 26)
        Me.Btn25.TabIndex = 25
        Me.Btn25.UseVisualStyleBackColor = True
        '
        'Btn24
        '
        Me.Btn24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn24.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn24.Location = New System.Drawing.Point(60, 55)
        Me.Btn24.Name = "Btn24"
        Me.Btn24.Size = New System.Drawing.Size(27, 26)
        Me.Btn24.TabIndex = 24
        Me.Btn24.UseVisualStyleBackColor = True
        '
        'Btn23
        '
        Me.Btn23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn23.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn23.Location = New System.Drawing.Point(33, 55)
        Me.Btn23.Name = "Btn23"
        Me.Btn23.Size = New System.Drawing.Size(27, 26)
        Me.Btn23.TabIndex = 23
        Me.Btn23.UseVisualStyleBackColor = True
        '
        'Btn22
        '
        Me.Btn22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn22.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn22.Location = New System.Drawing.Point(6, 55)
        Me.Btn22.Name = "Btn22"
        Me.Btn22.Size = New System.Drawing.Size(27, 26)
        Me.Btn22.TabIndex = 22
        Me.Btn22.UseVisualStyleBackColor = True
        '
        'Btn47
        '
        Me.Btn47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn47.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn47.Location = New System.Drawing.Point(330, 81)
        Me.Btn47.Name = "Btn47"
        Me.Btn47.Size = New System.Drawing.Size(27, 26)
        Me.Btn47.TabIndex = 47
        Me.Btn47.UseVisualStyleBackColor = True
        '
        'Btn45
        '
        Me.Btn45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn45.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn45.Location = New System.Drawing.Point(276, 81)
        Me.Btn45.Name = "Btn45"
        Me.Btn45.Size = New System.Drawing.Size(27, 26)
        Me.Btn45.TabIndex = 45
        Me.Btn45.UseVisualStyleBackColor = True
        '
        'Btn44
        '
        Me.Btn44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn44.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn44.Location = New System.Drawing.Point(249, 81)
        Me.Btn44.Name = "Btn44"
        Me.Btn44.Size = New System.Drawing.Size(27, 26)
        Me.Btn44.TabIndex = 44
        Me.Btn44.UseVisualStyleBackColor = True
        '
        'Btn43
        '
        Me.Btn43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn43.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn43.Location = New System.Drawing.Point(222, 81)
        Me.Btn43.Name = "Btn43"
        Me.Btn43.Size = New System.Drawing.Size(27, 26)
        Me.Btn43.TabIndex = 43
        Me.Btn43.UseVisualStyleBackColor = True
        '
        'Btn42
        '
        Me.Btn42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn42.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn42.Location = New System.Drawing.Point(195, 81)
        Me.Btn42.Name = "Btn42"
        Me.Btn42.Size = New System.Drawing.Size(27, 26)
        Me.Btn42.TabIndex = 42
        Me.Btn42.UseVisualStyleBackColor = True
        '
        'Btn41
        '
        Me.Btn41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn41.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn41.Location = New System.Drawing.Point(168, 81)
        Me.Btn41.Name = "Btn41"
        Me.Btn41.Size = New System.Drawing.Size(27, 26)
        Me.Btn41.TabIndex = 41
        Me.Btn41.UseVisualStyleBackColor = True
        '
        'Btn40
        '
        Me.Btn40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn40.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn40.Location = New System.Drawing.Point(141, 81)
        Me.Btn40.Name = "Btn40"
        Me.Btn40.Size = New System.Drawing.Size(27, 26)
        Me.Btn40.TabIndex = 40
        Me.Btn40.UseVisualStyleBackColor = True
        '
        'Btn39
        '
        Me.Btn39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn39.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn39.Location = New System.Drawing.Point(114, 81)
        Me.Btn39.Name = "Btn39"
        Me.Btn39.Size = New System.Drawing.Size(27, 26)
        Me.Btn39.TabIndex = 39
        Me.Btn39.UseVisualStyleBackColor = True
        '
        'Btn38
        '
        Me.Btn38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn38.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn38.Location = New System.Drawing.Point(87, 81)
        Me.Btn38.Name = "Btn38"
        Me.Btn38.Size = New System.Drawing.Size(27, 26)
        Me.Btn38.TabIndex = 38
        Me.Btn38.UseVisualStyleBackColor = True
        '
        'Btn37
        '
        Me.Btn37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn37.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn37.Location = New System.Drawing.Point(60, 81)
        Me.Btn37.Name = "Btn37"
        Me.Btn37.Size = New System.Drawing.Size(27, 26)
        Me.Btn37.TabIndex = 37
        Me.Btn37.UseVisualStyleBackColor = True
        '
        'Btn36
        '
        Me.Btn36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn36.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn36.Location = New System.Drawing.Point(33, 81)
        Me.Btn36.Name = "Btn36"
        Me.Btn36.Size = New System.Drawing.Size(27, 26)
        Me.Btn36.TabIndex = 36
        Me.Btn36.UseVisualStyleBackColor = True
        '
        'Btn35
        '
        Me.Btn35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn35.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn35.Location = New System.Drawing.Point(6, 81)
        Me.Btn35.Name = "Btn35"
        Me.Btn35.Size = New System.Drawing.Size(27, 26)
        Me.Btn35.TabIndex = 35
        Me.Btn35.UseVisualStyleBackColor = True
        '
        'Btn46
        '
        Me.Btn46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn46.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn46.Location = New System.Drawing.Point(303, 81)
        Me.Btn46.Name = "Btn46"
        Me.Btn46.Size = New System.Drawing.Size(27, 26)
        Me.Btn46.TabIndex = 46
        Me.Btn46.UseVisualStyleBackColor = True
        '
        'Btn33
        '
        Me.Btn33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn33.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn33.Location = New System.Drawing.Point(303, 55)
        Me.Btn33.Name = "Btn33"
        Me.Btn33.Size = New System.Drawing.Size(27, 26)
        Me.Btn33.TabIndex = 33
        Me.Btn33.UseVisualStyleBackColor = True
        '
        '大小写监视时钟
        '
        Me.大小写监视时钟.Enabled = True
        Me.大小写监视时钟.Interval = 1
        '
        '工具提示控件
        '
        Me.工具提示控件.AutomaticDelay = 20
        Me.工具提示控件.AutoPopDelay = 10000
        Me.工具提示控件.InitialDelay = 200
        Me.工具提示控件.ReshowDelay = 4
        '
        '关闭
        '
        Me.关闭.Cursor = System.Windows.Forms.Cursors.Hand
        Me.关闭.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.关闭.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.关闭.Location = New System.Drawing.Point(346, 0)
        Me.关闭.Name = "关闭"
        Me.关闭.Size = New System.Drawing.Size(19, 20)
        Me.关闭.TabIndex = 49
        Me.关闭.Text = "×"
        Me.关闭.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.工具提示控件.SetToolTip(Me.关闭, "关闭")
        '
        '焦点按钮
        '
        Me.焦点按钮.Location = New System.Drawing.Point(378, 57)
        Me.焦点按钮.Name = "焦点按钮"
        Me.焦点按钮.Size = New System.Drawing.Size(14, 10)
        Me.焦点按钮.TabIndex = 0
        Me.焦点按钮.UseVisualStyleBackColor = True
        '
        'Lbl1
        '
        Me.Lbl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl1.Location = New System.Drawing.Point(346, 19)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(19, 10)
        Me.Lbl1.TabIndex = 51
        '
        '小软键盘
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(363, 110)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.Btn3)
        Me.Controls.Add(Me.Btn4)
        Me.Controls.Add(Me.Btn5)
        Me.Controls.Add(Me.Btn6)
        Me.Controls.Add(Me.Btn7)
        Me.Controls.Add(Me.Btn8)
        Me.Controls.Add(Me.Btn9)
        Me.Controls.Add(Me.Btn10)
        Me.Controls.Add(Me.Btn11)
        Me.Controls.Add(Me.Btn12)
        Me.Controls.Add(Me.Btn13)
        Me.Controls.Add(Me.Btn14)
        Me.Controls.Add(Me.Btn15)
        Me.Controls.Add(Me.Btn16)
        Me.Controls.Add(Me.Btn17)
        Me.Controls.Add(Me.Btn18)
        Me.Controls.Add(Me.Btn19)
        Me.Controls.Add(Me.Btn20)
        Me.Controls.Add(Me.Btn21)
        Me.Controls.Add(Me.Btn22)
        Me.Controls.Add(Me.Btn23)
        Me.Controls.Add(Me.Btn24)
        Me.Controls.Add(Me.Btn25)
        Me.Controls.Add(Me.Btn26)
        Me.Controls.Add(Me.Btn27)
        Me.Controls.Add(Me.Btn28)
        Me.Controls.Add(Me.Btn29)
        Me.Controls.Add(Me.Btn30)
        Me.Controls.Add(Me.Btn31)
        Me.Controls.Add(Me.Btn32)
        Me.Controls.Add(Me.Btn33)
        Me.Controls.Add(Me.Btn34)
        Me.Controls.Add(Me.Btn35)
        Me.Controls.Add(Me.Btn36)
        Me.Controls.Add(Me.Btn37)
        Me.Controls.Add(Me.Btn38)
        Me.Controls.Add(Me.Btn39)
        Me.Controls.Add(Me.Btn40)
        Me.Controls.Add(Me.Btn41)
        Me.Controls.Add(Me.Btn42)
        Me.Controls.Add(Me.Btn43)
        Me.Controls.Add(Me.Btn44)
        Me.Controls.Add(Me.Btn45)
        Me.Controls.Add(Me.Btn46)
        Me.Controls.Add(Me.Btn47)
        Me.Controls.Add(Me.关闭)
        Me.Controls.Add(Me.大小写按钮)
        Me.Controls.Add(Me.Shift按钮)
        Me.Controls.Add(Me.删除按钮)
        Me.Controls.Add(Me.焦点按钮)
        Me.Controls.Add(Me.Lbl1)
        Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "小软键盘"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 删除按钮 As System.Windows.Forms.Button
    Friend WithEvents Btn11 As System.Windows.Forms.Button
    Friend WithEvents Btn10 As System.Windows.Forms.Button
    Friend WithEvents Btn9 As System.Windows.Forms.Button
    Friend WithEvents Btn8 As System.Windows.Forms.Button
    Friend WithEvents Btn7 As System.Windows.Forms.Button
    Friend WithEvents Btn6 As System.Windows.Forms.Button
    Friend WithEvents Btn5 As System.Windows.Forms.Button
    Friend WithEvents Btn4 As System.Windows.Forms.Button
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents 大小写按钮 As System.Windows.Forms.Button
    Friend WithEvents Btn21 As System.Windows.Forms.Button
    Friend WithEvents Btn20 As System.Windows.Forms.Button
    Friend WithEvents Btn19 As System.Windows.Forms.Button
    Friend WithEvents Btn18 As System.Windows.Forms.Button
    Friend WithEvents Btn17 As System.Windows.Forms.Button
    Friend WithEvents Btn16 As System.Windows.Forms.Button
    Friend WithEvents Btn15 As System.Windows.Forms.Button
    Friend WithEvents Btn14 As System.Windows.Forms.Button
    Friend WithEvents Btn13 As System.Windows.Forms.Button
    Friend WithEvents Btn12 As System.Windows.Forms.Button
    Friend WithEvents Shift按钮 As System.Windows.Forms.Button
    Friend WithEvents Btn34 As System.Windows.Forms.Button
    Friend WithEvents Btn32 As System.Windows.Forms.Button
    Friend WithEvents Btn31 As System.Windows.Forms.Button
    Friend WithEvents Btn30 As System.Windows.Forms.Button
    Friend WithEvents Btn29 As System.Windows.Forms.Button
    Friend WithEvents Btn28 As System.Windows.Forms.Button
    Friend WithEvents Btn27 As System.Windows.Forms.Button
    Friend WithEvents Btn26 As System.Windows.Forms.Button
    Friend WithEvents Btn25 As System.Windows.Forms.Button
    Friend WithEvents Btn24 As System.Windows.Forms.Button
    Friend WithEvents Btn23 As System.Windows.Forms.Button
    Friend WithEvents Btn22 As System.Windows.Forms.Button
    Friend WithEvents Btn47 As System.Windows.Forms.Button
    Friend WithEvents Btn45 As System.Windows.Forms.Button
    Friend WithEvents Btn44 As System.Windows.Forms.Button
    Friend WithEvents Btn43 As System.Windows.Forms.Button
    Friend WithEvents Btn42 As System.Windows.Forms.Button
    Friend WithEvents Btn41 As System.Windows.Forms.Button
    Friend WithEvents Btn40 As System.Windows.Forms.Button
    Friend WithEvents Btn39 As System.Windows.Forms.Button
    Friend WithEvents Btn38 As System.Windows.Forms.Button
    Friend WithEvents Btn37 As System.Windows.Forms.Button
    Friend WithEvents Btn36 As System.Windows.Forms.Button
    Friend WithEvents Btn35 As System.Windows.Forms.Button
    Friend WithEvents Btn46 As System.Windows.Forms.Button
    Friend WithEvents Btn33 As System.Windows.Forms.Button
    Friend WithEvents 大小写监视时钟 As System.Windows.Forms.Timer
    Private WithEvents 工具提示控件 As System.Windows.Forms.ToolTip
    Friend WithEvents 关闭 As System.Windows.Forms.Label
    Friend WithEvents 焦点按钮 As System.Windows.Forms.Button
    Friend WithEvents Lbl1 As System.Windows.Forms.Label

End Class
End Namespace
