' Changes what a PictureBox shows. Rotate/flip replaces the control's Image with a transformed
' copy. Zoom and crop paint directly onto the control surface through CreateGraphics and leave the
' Image unchanged. Zoom in and zoom out share the static counter 初始尺寸, so each call moves the
' scale by 0.25 relative to the original image, and this counter is shared across every
' PictureBox. Crop hands bounds clipping to KiCut. Exceptions in the public methods are swallowed
' silently.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace VelraTix
Public Class 图形图像
    ''' <summary>
    ''' Zoom step counter, starting at 0. Zoom in raises it with no limit, and zoom out lowers it to
    ''' no less than -3.
    ''' </summary>
    Private Shared 初始尺寸 As Integer

#Region "VB图片操作"
    ''' <summary>
    ''' czkz codes 1–16 map to RotateFlipType values in repeating pairs. For example, 1 and 15 both
    ''' rotate 180°, and 3 and 13 leave the pixels as they are. Any other code still assigns an
    ''' unchanged copy back to the control.
    ''' </summary>
    Public Shared Sub 图像旋转或翻转(ByVal czkj As PictureBox, ByVal czkz As Byte)
        Try
            Dim bit As Bitmap = New Bitmap(czkj.Image)
            Select Case czkz
                Case 1
                    bit.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 2
                    bit.RotateFlip(RotateFlipType.Rotate180FlipX)
                Case 3
                    bit.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Case 4
                    bit.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Case 5
                    bit.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Case 6
                    bit.RotateFlip(RotateFlipType.Rotate270FlipX)
                Case 7
                    bit.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 8
                    bit.RotateFlip(RotateFlipType.Rotate90FlipX)
                Case 9
                    bit.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 10
                    bit.RotateFlip(RotateFlipType.Rotate90FlipX)
                Case 11
                    bit.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Case 12
                    bit.RotateFlip(RotateFlipType.Rotate270FlipX)
                Case 13
                    bit.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Case 14
                    bit.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Case 15
                    bit.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 16
                    bit.RotateFlip(RotateFlipType.Rotate180FlipX)
            End Select
            czkj.Image = bit
        Catch ex As Exception

        End Try
    End Sub
    Private Shared RcDraw As Rectangle = Rectangle.Empty
    Private Shared _scale As Single = 0.0F
    '图片放大函数
    Public Shared Sub 图像放大(ByVal czkj As PictureBox)
        Try
            Dim bit As Bitmap = New Bitmap(czkj.Image)
            Dim Gp As Graphics = czkj.CreateGraphics()
            ' The surface is cleared first so that a smaller redraw does not leave the edges of a
            ' larger earlier drawing visible.
            Gp.Clear(czkj.BackColor)
            If bit IsNot Nothing Then
                初始尺寸 = 初始尺寸 + 1
                ' The scale is always computed from the original Image, not from the last drawing.
                ' After two zoom-in calls the counter is 2, the scale is 1.5, and a 200×100 image
                ' is drawn at 300×150.
                Dim scale As Single = 1 + 初始尺寸 * 0.25
                Dim w As Integer = CInt(bit.Width * scale)
                Dim h As Integer = CInt(bit.Height * scale)
                Dim RcDrawC As Rectangle = New Rectangle(0, 0, w, h)
                ' The image is first scaled into an offscreen bitmap, which is then drawn at the
                ' same size at the control's top-left corner.
                Dim NewPict As Bitmap = New Bitmap(w, h)
                Dim GpNew As Graphics = Graphics.FromImage(NewPict)
                GpNew.DrawImage(bit, RcDrawC)
                Gp.DrawImage(NewPict, RcDrawC)
                GpNew.Dispose()
            End If
            Gp.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    '图片缩小函数
    Public Shared Sub 图像缩小(ByVal czkj As PictureBox)
        Try
            Dim bit As Bitmap = New Bitmap(czkj.Image)
            Dim Gp As Graphics = czkj.CreateGraphics()
            Gp.Clear(czkj.BackColor)
            If bit IsNot Nothing Then
                初始尺寸 = IIf(初始尺寸 > -3, 初始尺寸 - 1, 初始尺寸)
                Dim scale As Single = 1 + 初始尺寸 * 0.25
                Dim w As Integer = CInt(bit.Width * scale)
                Dim h As Integer = CInt(bit.Height * scale)
                Dim RcDrawC As Rectangle = New Rectangle(0, 0, w, h)
                Dim NewPict As Bitmap = New Bitmap(w, h)
                Dim GpNew As Graphics = Graphics.FromImage(NewPict)
                GpNew.DrawImage(bit, RcDrawC)
                Gp.DrawImage(NewPict, RcDrawC)
                GpNew.Dispose()
            End If
            Gp.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' X, Y, W and H are in image pixels. The cut piece is painted at the control's origin, and the
    ''' Image itself is not replaced.
    ''' </summary>
    Public Shared Sub 图像剪裁(ByVal czkj As PictureBox, ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer)  '剪裁图
        Try
            Dim bit As Bitmap = New Bitmap(czkj.Image)
            bit = KiCut(bit, X, Y, W, H)
            If bit IsNot Nothing Then
                Using g As Graphics = czkj.CreateGraphics()
                    g.Clear(czkj.BackColor)
                    g.DrawImage(bit, 0, 0)
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when b is Nothing or when the start point lies at or past the right or
    ''' bottom edge. Otherwise the size is clipped to the image. For example, with width 100, StartX
    ''' 80 and iWidth 50, the width is reduced to 20.
    ''' </summary>
    Private Shared Function KiCut(ByVal b As Bitmap, ByVal StartX As Integer, ByVal StartY As Integer, ByVal iWidth As Integer, ByVal iHeight As Integer) As Bitmap
        If b Is Nothing Then
            Return Nothing
        End If
        Dim w As Integer = b.Width
        Dim h As Integer = b.Height
        If StartX >= w OrElse StartY >= h Then
            Return Nothing
        End If
        If StartX + iWidth > w Then
            iWidth = w - StartX
        End If
        If StartY + iHeight > h Then
            iHeight = h - StartY
        End If
        Try
            ' The output is 24-bit RGB, so any alpha channel is dropped. A zero or negative size
            ' makes this throw, and the catch below turns that into Nothing.
            Dim bmpOut As New Bitmap(iWidth, iHeight, PixelFormat.Format24bppRgb)
            Dim g As Graphics = Graphics.FromImage(bmpOut)
            g.DrawImage(b, New Rectangle(0, 0, iWidth, iHeight), New Rectangle(StartX, StartY, iWidth, iHeight), GraphicsUnit.Pixel)
            g.Dispose()
            Return bmpOut
        Catch
            Return Nothing
        End Try
    End Function
#End Region
End Class
End Namespace
