Namespace VelraTix
''' <summary>
''' Adds nothing to 小软键盘; the login test finds it by this type alone.
''' </summary>
Public Class 大软键盘
    Inherits 小软键盘
End Class
End Namespace
