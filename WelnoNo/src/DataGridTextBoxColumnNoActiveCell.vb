Namespace WelnoNo
    ''' <summary>
    ''' Columna de texto de DataGrid que no muestra la caja de edicion al activarse la celda.
    ''' </summary>
    Public Class DataGridTextBoxColumnNoActiveCell
        Inherits DataGridTextBoxColumn

        Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        End Sub
    End Class
End Namespace
