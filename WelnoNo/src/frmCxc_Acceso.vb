Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Acceso al sistema: la clave de usuario y la contraseña se comparan con la tabla SegUsuarios de
''' BDSeg (modstrCnnBDSEG). Con acceso fija modClaveUsuarioAcceso, modNombreUsuarioAcceso,
''' modClaveUsuario, modNombreUsuario y modAccesoAutorizado; Cancelar deja modAccesoAutorizado en
''' False.
''' </summary>
Public Class frmCxc_Acceso
    ''' <summary>
    ''' Created once in the constructor and reused by every Aceptar click; each attempt assigns the
    ''' connection string, opens it and closes it in Finally.
    ''' </summary>
    Private cnnBDSEG As SqlConnection
    Private cmdUsuarios As SqlCommand
    Private darUsuarios As SqlDataReader
    Private strUsuarios As String

    Public Sub New()
        MyBase.New()
        cnnBDSEG = New SqlConnection()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each load clears any earlier authorization and both boxes, so the form always opens in the
    ''' denied state.
    ''' </summary>
    Private Sub frmCxc_Acceso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modAccesoAutorizado = False
        txtUsuario.Text = ""
        txtPassword.Text = ""
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim bolExiste As Boolean = False
        Dim strClave As String = ""
        Dim strNombre As String = ""
        Dim strPassword As String = ""

        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strUsuarios = "SELECT SegUsuarios_Clave, SegUsuarios_Nombre, SegUsuarios_Password FROM SegUsuarios " & _
                          "WHERE SegUsuarios_Clave = @Clave"
            cmdUsuarios = New SqlCommand(strUsuarios, cnnBDSEG)
            ' The trimmed key goes in as a parameter, and only the first matching row is read.
            cmdUsuarios.Parameters.AddWithValue("@Clave", txtUsuario.Text.Trim)
            darUsuarios = cmdUsuarios.ExecuteReader()
            ' A missing key leaves bolExiste False and all three strings empty.
            If darUsuarios.Read() Then
                bolExiste = True
                strClave = darUsuarios(0).ToString.Trim
                strNombre = darUsuarios(1).ToString.Trim
                strPassword = darUsuarios(2).ToString.Trim
            End If
            darUsuarios.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On a query error the form stays open and modAccesoAutorizado is left as it was;
            ' Finally still closes the connection.
            Exit Sub
        Finally
            cnnBDSEG.Close()
        End Try

        ' Both passwords are trimmed before the comparison, so a stored "abc " matches a typed "
        ' abc". bolExiste is required because with no row strPassword stays empty, and an empty
        ' typed password would otherwise match it.
        If bolExiste = True And strPassword = txtPassword.Text.Trim Then
            modClaveUsuarioAcceso = strClave
            modNombreUsuarioAcceso = strNombre
            modClaveUsuario = strClave
            modNombreUsuario = strNombre
            modAccesoAutorizado = True
            Me.Close()
        Else
            MessageBox.Show("Clave de usuario o contraseña incorrecta.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Only the password is cleared, so the user key stays in place for another try.
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        modAccesoAutorizado = False
        Me.Close()
    End Sub
End Class
End Namespace
