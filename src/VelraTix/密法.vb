Imports System.Security.Cryptography

Namespace VelraTix
Public Class 密法
    ''' <summary>
    ''' AES keyed from the key's text; the result is Base64 text.
    ''' </summary>
    Public Shared Function 加密(ByVal 文本 As String, ByVal 密钥 As String) As String
        Using 算法 As Aes = 创建算法(密钥), 加密器 As ICryptoTransform = 算法.CreateEncryptor()
            Dim 明文 As Byte() = Text.Encoding.UTF8.GetBytes(文本)
            Return Convert.ToBase64String(加密器.TransformFinalBlock(明文, 0, 明文.Length))
        End Using
    End Function

    ''' <summary>
    ''' Nothing, "" and text that 加密 did not make with this key give "".
    ''' </summary>
    Public Shared Function 解密(ByVal 文本 As String, ByVal 密钥 As String) As String
        Try
            Using 算法 As Aes = 创建算法(密钥), 解密器 As ICryptoTransform = 算法.CreateDecryptor()
                Dim 密文 As Byte() = Convert.FromBase64String(文本)
                Return New Text.UTF8Encoding(False, True).GetString(解密器.TransformFinalBlock(密文, 0, 密文.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Shared Function 创建算法(ByVal 密钥 As String) As Aes
        Dim 算法 As Aes = Aes.Create()
        Dim 密钥字节 As Byte() = Text.Encoding.UTF8.GetBytes(密钥)
        算法.Key = SHA256.Create().ComputeHash(密钥字节)
        算法.IV = MD5.Create().ComputeHash(密钥字节)
        Return 算法
    End Function
End Class
End Namespace
