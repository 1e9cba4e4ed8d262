Namespace VelraTix
''' <summary>
''' The password box is a 文本框 whose TextBox the designer files give a PasswordChar.
''' </summary>
<System.ComponentModel.Designer(GetType(DSTextBoxDesigner))>
Public Class 密码框
    Inherits 文本框

    Private _TextBoxWidth As Integer
    ''' <summary>
    ''' Only stored: nothing in this class reads it or sizes the inner TextBox from it.
    ''' </summary>
    Public Property TextBoxWidth As Integer
        Get
            Return _TextBoxWidth
        End Get
        Set(value As Integer)
            _TextBoxWidth = value
        End Set
    End Property

    Private _父控件上边距 As String = ""
    ''' <summary>
    ''' Held as text, "" by default, not as a number; like 父控件左边距, it is only stored here.
    ''' </summary>
    Public Property 父控件上边距 As String
        Get
            Return _父控件上边距
        End Get
        Set(value As String)
            _父控件上边距 = value
        End Set
    End Property

    Private _父控件左边距 As String = ""
    Public Property 父控件左边距 As String
        Get
            Return _父控件左边距
        End Get
        Set(value As String)
            _父控件左边距 = value
        End Set
    End Property
End Class
End Namespace
