' Makes the inner TB of a 密码框 editable at design time under the name "TextBox1", so it can be
' selected and edited directly in the designer. It also hides a fixed list of inherited properties
' from the property grid.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Namespace VelraTix
''' <summary>
''' 文本框设计器
''' </summary>
Public Class DSTextBoxDesigner
    Inherits ControlDesigner

    Dim MyControl As 密码框

    Public Overrides Sub Initialize(ByVal component As IComponent)
        MyBase.Initialize(component)
        MyControl = component
        ' The base Initialize must run first because EnableDesignMode registers the child with the
        ' designer's services. "TextBox1" is the name the child is shown and serialized under.
        EnableDesignMode(MyControl.TB, "TextBox1")
    End Sub

    Private ReadOnly FilterAttributes() As String = New String() {"AutoValidate", "AutoScaleDimensions", "BindingContext", "CurrentAutoScaleDimensions", "AutoScroll", "AutoScrollMargin", "AutoScrollPosition", "AutoScrollMinSize", "DockPadding", "AllowDrop", "AutoScrollOffset", "BackColor", "CausesValidation", "Margin", "MaximumSize", "MinimumSize", "TabIndex", "TabStop", "UseWaitCursor", "PreferredSize", "Padding", "AutoSize", "AutoSizeMode", "BorderStyle", "Modifiers", "RightToLeft", "AccessibleDescription", "AccessibleName", "FlatStyle", "AccessibleRole"}

    Protected Overrides Sub PreFilterProperties(ByVal properties As IDictionary)
        ' The base class fills the dictionary first, and each listed name is then removed from it.
        MyBase.PreFilterProperties(properties)
        For Each 属性 As String In FilterAttributes
            properties.Remove(属性)
        Next
    End Sub

End Class
End Namespace
