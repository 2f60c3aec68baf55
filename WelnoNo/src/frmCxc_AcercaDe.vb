Namespace WelnoNo
''' <summary>
''' A&amp;cerca De: nombre del programa y versión como los muestra el menú principal (su título y
''' lblVer), más la empresa y la licencia de la sesión.
''' </summary>
Public Class frmCxc_AcercaDe

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_AcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSistema.Text = "Sistema de Cuentas Por Cobrar"
        ' La versión que exhibe el menú principal (la forma principal de la aplicación).
        lblVer.Text = frmCxc_MenuPrincipal.lblVer.Text
        lblEmpresa.Text = modNombreEmpresa
        lblLicencia.Text = "Licencia " & modClaveLicencia
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub
End Class
End Namespace
