<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers of the tests: they pump the Windows Forms message loop, answer the program's message
''' boxes from a timer, and catch what the stand-ins print.
''' </summary>
Module 测试帮助
    Sub 等待(ByVal 毫秒 As Integer)
        Dim 止 As Integer = Environment.TickCount + 毫秒
        Do While Environment.TickCount < 止
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Runs 动作 while a timer answers every message box with 结果; returns standard output.
    ''' </summary>
    Function 应答消息框(ByVal 结果 As DialogResult, ByVal 动作 As Action) As String
        Dim 原输出 As IO.TextWriter = Console.Out
        Dim 输出 As New IO.StringWriter
        Dim 时钟 As New Timer With {.Interval = 100}
        AddHandler 时钟.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                    If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = 结果
                                Next
                            End Sub
        Console.SetOut(输出)
        时钟.Start()
        Try
            动作()
        Finally
            时钟.Stop()
            Console.SetOut(原输出)
        End Try
        Return 输出.ToString()
    End Function

    Function 输出(ByVal 动作 As Action) As String
        Return 应答消息框(DialogResult.OK, 动作)
    End Function

    ''' <summary>
    ''' A shown form with the focus, so the stand-in's GetForegroundWindow gives it.
    ''' </summary>
    Function 前台窗口(Optional ByVal 窗口 As Form = Nothing) As Form
        If 窗口 Is Nothing Then 窗口 = New Form With {.StartPosition = FormStartPosition.Manual, .Text = "前台"}
        窗口.Show()
        窗口.Activate()
        窗口.Focus()
        等待(100)
        Return 窗口
    End Function

    Sub 清除用户()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Dsq", False)
    End Sub
End Module
