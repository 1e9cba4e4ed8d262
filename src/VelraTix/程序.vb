Namespace VelraTix
Public Class 程序
    ''' <summary>
    ''' Key names are matched trimmed, so indented keys are found. A missing file, section or key
    ''' gives 默认值.
    ''' </summary>
    Public Shared Function 读INI(ByVal 节 As String, ByVal 键 As String, ByVal 默认值 As String, ByVal 文件 As String) As String
        If Not IO.File.Exists(文件) Then Return 默认值
        Dim 行 As New List(Of String)(IO.File.ReadAllLines(文件, Text.Encoding.Default))
        Dim i As Integer = 查找键(行, 节, 键, 0)
        If i < 0 Then Return 默认值
        Return 行(i).Substring(行(i).IndexOf("=") + 1).Trim()
    End Function

    ''' <summary>
    ''' Replaces the value of the key in its section, or adds the key after the section's last line
    ''' (and the section at the end of the file). Every other line is kept as it was. FileOpen and
    ''' PrintLine write with Encoding.Default, so the file is read and written with it too.
    ''' </summary>
    Public Shared Sub 写INI(ByVal 节 As String, ByVal 键 As String, ByVal 值 As String, ByVal 文件 As String)
        Dim 行 As New List(Of String)
        If IO.File.Exists(文件) Then 行.AddRange(IO.File.ReadAllLines(文件, Text.Encoding.Default))
        Dim 节末 As Integer
        Dim i As Integer = 查找键(行, 节, 键, 节末)
        If i >= 0 Then
            行(i) = 行(i).Substring(0, 行(i).IndexOf("=") + 1) & 值
        Else
            If 节末 < 0 Then
                行.Add("[" & 节 & "]")
                节末 = 行.Count - 1
            End If
            行.Insert(节末 + 1, 键 & "=" & 值)
        End If
        IO.File.WriteAllLines(文件, 行, Text.Encoding.Default)
    End Sub

    ''' <summary>
    ''' Returns the index of the key's line in the section, or -1. 节末 is the section's last
    ''' non-empty line, -1 when the section is missing.
    ''' </summary>
    Private Shared Function 查找键(ByVal 行 As List(Of String), ByVal 节 As String, ByVal 键 As String, ByRef 节末 As Integer) As Integer
        Dim 当前节 As String = Nothing
        节末 = -1
        For i As Integer = 0 To 行.Count - 1
            Dim t As String = 行(i).Trim()
            If t.StartsWith("[") And t.EndsWith("]") Then
                当前节 = t.Substring(1, t.Length - 2).Trim()
            ElseIf 当前节 = 节 And t.Contains("=") Then
                If t.Substring(0, t.IndexOf("=")).Trim() = 键 Then Return i
            End If
            If 当前节 = 节 And t <> "" Then 节末 = i
        Next
        Return -1
    End Function

    Public Shared Sub 指定目录快捷方式(ByVal 名称 As String, ByVal 目录 As String, ByVal 目标 As String)
        Dim 快捷方式 As Object = CreateObject("WScript.Shell").CreateShortcut(目录 & 名称 & ".lnk")
        快捷方式.TargetPath = 目标
        快捷方式.Save()
    End Sub
End Class
End Namespace
