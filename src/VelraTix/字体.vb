' Creates a Font from a font file on disk or from font bytes in memory, using a
' PrivateFontCollection and taking its first family. On any failure, both methods return 9-point
' regular 宋体 instead.
Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing
Imports System.Runtime.InteropServices

Namespace VelraTix
Public Class 字体

#Region "字体显示"
    ''' <summary>
    ''' These hold the most recent byte array and its unmanaged copy, and each call to 读取资源字体
    ''' replaces both.
    ''' </summary>
    Private Shared fontbytes As Byte()
    Private Shared fontptr As IntPtr

    Public Shared Function 读取指定字体文件(ByVal 字体文件路径 As String, ByVal 字体大小 As Integer, Optional ByVal 字体样式 As FontStyle = FontStyle.Regular, Optional ByVal 字号单位 As GraphicsUnit = GraphicsUnit.Point) As Font
        Try
            Dim pfc As New PrivateFontCollection()
            pfc.AddFontFile(字体文件路径)
            ' If the file yields no family, this index throws, and the fallback font is returned.
            Dim ff As System.Drawing.FontFamily = pfc.Families(0)
            Return New Font(ff, 字体大小, 字体样式, 字号单位)
        Catch ex As Exception
            Return New Font("宋体", 9, FontStyle.Regular, GraphicsUnit.Point)
        End Try
    End Function
    Public Shared Function 读取资源字体(ByVal 资源字体文件 As Byte(), ByVal 字体大小 As Integer, Optional ByVal 字体样式 As FontStyle = FontStyle.Regular, Optional ByVal 字号单位 As GraphicsUnit = GraphicsUnit.Point) As Font
        Try
            fontbytes = 资源字体文件
            'allocate memory to write the font file into
            fontptr = Marshal.AllocCoTaskMem(fontbytes.Length)
            'write the font file into the allocated memory
            Marshal.Copy(fontbytes, 0, fontptr, fontbytes.Length)

            'load the fonts from the memory
            Dim fontcollection As New PrivateFontCollection()
            ' AddMemoryFont reads from an unmanaged pointer, which is why the bytes are first
            ' copied into CoTaskMem memory.
            fontcollection.AddMemoryFont(fontptr, fontbytes.Length)

            'access the font
            Dim families As FontFamily() = fontcollection.Families
            Return New Font(families(0), 字体大小, 字体样式, 字号单位)
        Catch ex As Exception
            Return New Font("宋体", 9, FontStyle.Regular, GraphicsUnit.Point)
        End Try
    End Function

#End Region
End Class
End Namespace
