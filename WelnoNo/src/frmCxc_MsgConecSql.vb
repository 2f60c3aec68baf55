Namespace WelnoNo
''' <summary>
''' Aviso que el menú principal muestra mientras prueba la conexión con el servidor SQL; se cierra
''' al terminar la prueba. No fija nada.
''' </summary>
Public Class frmCxc_MsgConecSql

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

End Class
End Namespace
