Imports System.IO

''' <summary>
''' El arranque detras de la verificacion de licencia: pone lo que dejarian los archivos de configuracion
''' y la licencia (servidor, password, licencia, empresa), y corre la parte del arranque que sigue a la
''' verificacion (Iniciar_Sistema) contestando el acceso y el ano de operacion.
''' </summary>
Public Module Menu
    Public Const Usuario As String = "0001"
    Public Const Clave As String = "secreto"

    ''' <summary>Usuario, opciones y anos de la base de seguridad (con las bases ya creadas: Prueba.CrearBases).</summary>
    Public Sub PrepararSeguridad(Optional ByVal strVectorOpciones As String = Nothing)
        Prueba.Vaciar("BDSeg", "SegUsuarios", "SegOpciones", "SegAnos")
        Prueba.Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES (@p0, @p1, @p2)", Usuario, "USUARIO DE PRUEBA", Clave)
        Prueba.Ejecutar("BDSeg", "INSERT INTO SegOpciones VALUES (@p0, @p1, @p2)", Usuario & "03", "USUARIO DE PRUEBA", If(strVectorOpciones, New String("1"c, 100)))
        Prueba.Ejecutar("BDSeg", "INSERT INTO SegAnos VALUES (@p0, @p1)", "0001", New String(" "c, 8) & Ano)
        Dim strUsr As String = Mid(CurDir(), 1, 2) & "\SierraDocs\User.dat"
        If File.Exists(strUsr) Then File.Delete(strUsr)
    End Sub

    ''' <summary>Lo que dejan los archivos de configuracion y la verificacion de licencia.</summary>
    Public Sub PonerLicencia()
        modSvrSql = Prueba.Servidor()
        modPswSql = Prueba.Password()
        modClaveLicencia = Licencia
        modNombreEmpresa = Empresa
        modAccBD = "010010"
    End Sub

    ''' <summary>Contesta el acceso con strClave (y despues con la buena, si aquella falla) y el ano.</summary>
    Public Function Contestar(ByVal f As Form, ByVal strPrimeraClave As String) As Boolean
        If TypeOf f Is frmCxc_Acceso Then
            Dim a As frmCxc_Acceso = DirectCast(f, frmCxc_Acceso)
            a.txtUsuario.Text = Usuario
            a.txtPassword.Text = If(a.Tag Is Nothing, strPrimeraClave, Clave)
            a.Tag = "visto"
            f.BeginInvoke(New MethodInvoker(AddressOf a.btnAceptar.PerformClick))
            Return False
        ElseIf TypeOf f Is frmCxc_AnoOperacion Then
            Dim y As frmCxc_AnoOperacion = DirectCast(f, frmCxc_AnoOperacion)
            y.cmbAno.Text = Ano
            f.BeginInvoke(New MethodInvoker(AddressOf y.btnAceptar.PerformClick))
            Return True
        ElseIf TypeOf f Is frmCxc_Fin Then
            f.BeginInvoke(New MethodInvoker(AddressOf DirectCast(f, frmCxc_Fin).btnAceptar.PerformClick))
            Return True
        End If
        Return False
    End Function

    ''' <summary>Abre el menu principal detras de la verificacion, con un usuario de BDSeg y el ano de prueba.</summary>
    Public Function AbrirMenu(Optional ByVal vigia As Vigia = Nothing, Optional ByVal strPrimeraClave As String = Clave) As frmCxc_MenuPrincipal
        PrepararSeguridad()
        PonerLicencia()
        Dim v As Vigia = If(vigia, New Vigia())
        v.Manejador = Function(f) Contestar(f, strPrimeraClave)
        Dim frm As New frmCxc_MenuPrincipal
        frm.Iniciar_Sistema()
        If vigia Is Nothing Then v.Dispose()
        Return frm
    End Function

    ''' <summary>
    ''' Abre el menu con la vigia v, hace clic en el elemento que da fnElemento y, dentro de la forma T que
    ''' este abre (ShowDialog), corre accion y la cierra; las demas ventanas modales pasan a fnOtras. Lo que
    ''' falle dentro de la forma se lanza al volver.
    ''' </summary>
    Public Sub EnForma(Of T As Form)(ByVal v As Vigia, ByVal fnElemento As Func(Of frmCxc_MenuPrincipal, ToolStripItem), ByVal accion As Action(Of T), Optional ByVal fnOtras As Func(Of Form, Boolean) = Nothing)
        Dim frmMenu As frmCxc_MenuPrincipal = AbrirMenu(v)
        Dim falla As Exception = Nothing
        Dim bolVista As Boolean
        v.Mensajes.Clear()
        v.Manejador = Function(f)
                          If TypeOf f Is T Then
                              If bolVista Then Return True
                              bolVista = True
                              Dim frm As T = DirectCast(f, T)
                              f.BeginInvoke(New MethodInvoker(Sub()
                                                                  Try
                                                                      accion(frm)
                                                                  Catch ex As Exception
                                                                      falla = ex
                                                                  End Try
                                                                  frm.Close()
                                                              End Sub))
                              Return True
                          End If
                          Return fnOtras IsNot Nothing AndAlso fnOtras(f)
                      End Function
        fnElemento(frmMenu).PerformClick()
        frmMenu.Timer1.Enabled = False
        frmMenu.Dispose()
        If falla IsNot Nothing Then Throw New Exception("Dentro de la forma: " & falla.Message & vbLf & v.Todo(), falla)
        Assert.True(bolVista, "no se abrio " & GetType(T).Name)
    End Sub
End Module
