Namespace WelnoNo
''' <summary>
''' Ventana de aviso "Enviando..." que ConsultarEdosDeCta muestra mientras manda los correos.
''' Show(strMsg) la muestra sin detener al llamador con el texto dado; Hide la oculta.
''' </summary>
Public Class frmCxc_ManEnviando

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Public Overloads Sub Show(ByVal strMsg As String)
        lblMsg.Text = strMsg
        MyBase.Show()
        ' El llamador sigue trabajando en el mismo hilo, así que la ventana se pinta aquí.
        Me.Refresh()
    End Sub
End Class
End Namespace
