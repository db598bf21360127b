''' <summary>
''' PermitCharsにある文字だけ入力できるテキストボックス(編集キーは有効)
''' </summary>
Public Class restrictedTextBox
    Inherits TextBox

    ''' <summary>
    ''' Nothing means no restriction, so every key passes.
    ''' </summary>
    Private m_permitChars As Char() = Nothing

    ''' <summary>
    ''' 入力を許可する文字
    ''' </summary>
    Public Property PermitChars() As Char()
        Get
            Return m_permitChars
        End Get
        Set(ByVal value As Char())
            m_permitChars = value
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' 制御文字(BackSpace等)は通す
        If Not Char.IsControl(e.KeyChar) AndAlso m_permitChars IsNot Nothing AndAlso Array.IndexOf(m_permitChars, e.KeyChar) < 0 Then
            ' Handled stops the character from being inserted.
            e.Handled = True
        End If
        ' The base is still called, so KeyPress handlers run even for rejected characters.
        MyBase.OnKeyPress(e)
    End Sub
End Class
