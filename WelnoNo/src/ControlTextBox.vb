Namespace ControlTextBoxString
    ''' <summary>
    ''' Caja de texto para cadenas: acepta cualquier texto.
    ''' </summary>
    Public Class clase_TextBoxString
        Inherits TextBox
    End Class
End Namespace

Namespace ControlTextBoxStringNup
    ''' <summary>
    ''' Caja de texto para cadenas en mayusculas (nombres, RFC): convierte lo que se teclea.
    ''' </summary>
    Public Class clase_TextBoxStringNup
        Inherits TextBox

        Public Sub New()
            MyBase.New()
            Me.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        End Sub
    End Class
End Namespace

Namespace ControlTextBoxEntero
    ''' <summary>
    ''' Caja de texto que solo acepta digitos.
    ''' </summary>
    Public Class clase_TextBoxEntero
        Inherits TextBox

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class
End Namespace

Namespace ControlTextBoxDecimal
    ''' <summary>
    ''' Caja de texto que solo acepta un numero con punto decimal.
    ''' </summary>
    Public Class clase_TextBoxDecimal
        Inherits TextBox

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If e.KeyChar = "."c Then
                If Me.Text.Contains(".") Then e.Handled = True
            ElseIf Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class
End Namespace
