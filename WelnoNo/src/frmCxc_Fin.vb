Namespace WelnoNo
''' <summary>
''' Pantalla final: el menú principal la muestra al terminar el programa (arranque no autorizado o
''' interrumpido, y después del cierre anual). No fija nada.
''' </summary>
Public Class frmCxc_Fin

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub
End Class
End Namespace
