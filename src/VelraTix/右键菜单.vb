' Adds and removes Windows Explorer context-menu entries by writing keys under HKEY_CLASSES_ROOT.
' Entries for every file go under "*\shell", entries for folders under "Directory\shell", and
' entries for the desktop background under "Directory\Background\shell" when the Windows major
' version is 6 or higher, or otherwise into a property bag under a fixed CLSID key. Each add
' method creates "shell\<name>", whose default value is the menu text, and a "command" subkey,
' whose default value is the command line. Each delete method removes that subtree only when it
' exists. The copy-path pair uses the fixed name "copypath". Any error is shown in a message box
' and is not rethrown.
Imports Microsoft.Win32
Namespace VelraTix
Public Class 右键菜单
#Region "添加"

    ''' <summary>
    ''' caidan is both the key name and the visible menu text, so it must be a valid key name.
    ''' CreateSubKey opens an existing key, so calling this again with the same name overwrites the
    ''' text and command.
    ''' </summary>
    Public Shared Sub 在所有文件上(ByVal caidan As String, ByVal mingling As String)
        Try
            Dim Registry As RegistryKey
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("*\shell\" & caidan)
            Registry.SetValue("", caidan)
            ' The menu key is closed before the command subkey is opened from the root again, so
            ' only one handle is open at a time.
            Registry.Close()
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("*\shell\" & caidan & "\" & "command")
            ' The command runs through cmd.exe start. The empty "" is start's window title, so a
            ' quoted program path that follows is started, not taken as the title.
            Registry.SetValue("", "cmd.exe /c start """" " & mingling)
            Registry.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 在所有文件夹上(ByVal caidan As String, ByVal mingling As String)
        Try
            Dim Registry As RegistryKey
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("Directory\shell\" & caidan)
            Registry.SetValue("", caidan)
            Registry.Close()
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("Directory\shell\" & caidan & "\" & "command")
            Registry.SetValue("", "cmd.exe /c start """" " & mingling)
            Registry.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 在桌面空白处(ByVal caidan As String, ByVal mingling As String)
        Try
            ' OSVersion.ToString starts with the 21-character prefix "Microsoft Windows NT ", so
            ' the version begins at character 22. For "…NT 6.1.7601", Mid gives "6.1" and the
            ' split gives 6. For "…NT 10.0.19045", it gives "10." and then 10.
            Dim system_version As Integer = Split(Mid(Environment.OSVersion.ToString, 22, 3), ".")(0)
            Dim Registry As RegistryKey
            Registry = Microsoft.Win32.Registry.ClassesRoot
            If system_version >= 6 Then
                Registry = Registry.CreateSubKey("Directory\Background\shell\" & caidan)
                Registry.SetValue("", caidan)
                Registry.Close()
                Registry = Microsoft.Win32.Registry.ClassesRoot
                Registry = Registry.CreateSubKey("Directory\Background\shell\" & caidan & "\" & "command")
                Registry.SetValue("", "cmd.exe /c start """" " & mingling)
                Registry.Close()
            Else
                ' On versions below 6, the entry is not a shell\command pair. The menu text goes
                ' in the "command" value, and the raw command goes in "Param1" with method
                ' ShellExecute, without the cmd.exe start wrapper.
                Registry = Registry.CreateSubKey("CLSID\{00000000-0000-0000-0000-000000000002}\Instance\InitPropertyBag")
                Registry.SetValue("CLSID", "{13709620-C279-11CE-A49E-444553540000}")
                Registry.SetValue("command", caidan)
                Registry.SetValue("method", "ShellExecute")
                Registry.SetValue("Param1", mingling)
                Registry.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
#End Region
#Region "删除"
    Public Shared Sub 删除文件菜单(ByVal caidan As String)
        Try
            Dim reg_key, sub_key As RegistryKey
            ' CreateSubKey is used on the parent because it opens the parent or creates it, so it
            ' never returns Nothing the way OpenSubKey would for a missing parent.
            reg_key = My.Computer.Registry.ClassesRoot.CreateSubKey("*\shell")
            sub_key = reg_key.OpenSubKey(caidan)
            ' The probe key is closed before the subtree is deleted. The existence check means
            ' that running delete on a name that was never added does nothing.
            If Not IsNothing(sub_key) Then sub_key.Close() : reg_key.DeleteSubKeyTree(caidan)
            reg_key.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 删除文件夹菜单(ByVal caidan As String)
        Try
            Dim reg_key, sub_key As RegistryKey
            reg_key = My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\shell")
            sub_key = reg_key.OpenSubKey(caidan)
            If Not IsNothing(sub_key) Then sub_key.Close() : reg_key.DeleteSubKeyTree(caidan)
            reg_key.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 删除桌面菜单(ByVal caidan As String)
        Try
            ' This uses the same version parsing as 在桌面空白处, so removal looks in the same place
            ' that adding wrote to on this system.
            Dim system_version As Integer = Split(Mid(Environment.OSVersion.ToString, 22, 3), ".")(0)
            Dim reg_key1, sub_key1 As RegistryKey
            Dim reg_key2, sub_key2 As RegistryKey
            If system_version >= 6 Then
                reg_key1 = My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell")
                sub_key1 = reg_key1.OpenSubKey(caidan)
                If Not IsNothing(sub_key1) Then sub_key1.Close() : reg_key1.DeleteSubKeyTree(caidan)
                reg_key1.Close()
            Else
                reg_key2 = My.Computer.Registry.ClassesRoot.CreateSubKey("CLSID\{00000000-0000-0000-0000-000000000002}\Instance")
                sub_key2 = reg_key2.OpenSubKey("InitPropertyBag")
                ' On older systems, only the InitPropertyBag subkey is removed. The Instance key
                ' and the CLSID key above it remain.
                If Not IsNothing(sub_key2) Then sub_key2.Close() : reg_key2.DeleteSubKeyTree("InitPropertyBag")
                reg_key2.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
#End Region
#Region "添加复制路径"
    Public Shared Sub 添加复制文件路径()
        Try
            Dim Registry As RegistryKey
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("*\shell\copypath")
            ' The key name "copypath" is shared with the folder variant, but each lives under a
            ' different parent, so adding or deleting one leaves the other alone.
            Registry.SetValue("", "复制文件路径")
            Registry.Close()
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("*\shell\copypath" & "\" & "command")
            ' The shell replaces %1 with the selected path. mshta runs the inline VBScript, which
            ' puts that path on the clipboard as text and then closes its window.
            Registry.SetValue("", "mshta vbscript:clipboarddata.setdata(""text"",""%1"")(close)")
            Registry.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 添加复制文件夹路径()
        Try
            Dim Registry As RegistryKey
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("Directory\shell\copypath")
            Registry.SetValue("", "复制文件夹路径")
            Registry.Close()
            Registry = Microsoft.Win32.Registry.ClassesRoot
            Registry = Registry.CreateSubKey("Directory\shell\copypath" & "\" & "command")
            Registry.SetValue("", "mshta vbscript:clipboarddata.setdata(""text"",""%1"")(close)")
            Registry.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 删除复制文件路径()
        Try
            Dim reg_key, sub_key As RegistryKey
            reg_key = My.Computer.Registry.ClassesRoot.CreateSubKey("*\shell")
            sub_key = reg_key.OpenSubKey("copypath")
            If Not IsNothing(sub_key) Then sub_key.Close() : reg_key.DeleteSubKeyTree("copypath")
            reg_key.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    Public Shared Sub 删除复制文件夹路径()
        Try
            Dim reg_key, sub_key As RegistryKey
            reg_key = My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\shell")
            sub_key = reg_key.OpenSubKey("copypath")
            If Not IsNothing(sub_key) Then sub_key.Close() : reg_key.DeleteSubKeyTree("copypath")
            reg_key.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
#End Region
End Class
End Namespace
