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
        lblVer.Text = "Versión  " & modVersionSoftware
        ' La versión que exhibe el menú principal, si está abierto.
        For Each frmAbierta As Form In Application.OpenForms
            If TypeOf frmAbierta Is frmCxc_MenuPrincipal Then
                lblVer.Text = CType(frmAbierta, frmCxc_MenuPrincipal).lblVer.Text
            End If
        Next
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
