Namespace WelnoNo
''' <summary>
''' Pantalla de presentación que el menú principal muestra mientras revisa la licencia y abre las
''' bases de datos; el menú la cierra al terminar el arranque. No fija nada.
''' </summary>
Public Class frmCxc_Splash

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Versión " & modVersionSoftware
    End Sub
End Class
End Namespace
