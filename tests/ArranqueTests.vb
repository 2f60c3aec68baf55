Public Class ArranqueTests
    ''' <summary>
    ''' Sin llave de licencia el arranque muestra el rechazo del propio programa y termina: no se abre el menu
    ''' y no se pide acceso.
    ''' </summary>
    <Fact>
    Public Sub Sin_llave_el_programa_muestra_su_rechazo_y_termina()
        Dim bolAcceso As Boolean
        Using v As New Vigia(Function(f)
                                 If TypeOf f Is frmCxc_Acceso Then bolAcceso = True
                                 Return Menu.Contestar(f, Menu.Clave)
                             End Function)
            Dim frm As New frmCxc_MenuPrincipal
            Application.Run(frm)
            Assert.True(frm.IsDisposed)
            Assert.Contains("Licencia temporal", v.Todo())
            Assert.False(bolAcceso)
        End Using
    End Sub

    ''' <summary>
    ''' Detras de la verificacion: el usuario entra con su clave de BDSeg (una clave equivocada se rechaza), escoge
    ''' el ano y el menu queda con las opciones que su vector permite, la barra de estado y el mes de operacion.
    ''' </summary>
    <Fact>
    Public Sub Detras_de_la_licencia_entra_el_usuario_y_abre_el_menu_con_sus_opciones()
        Prueba.CrearBases()
        Dim strVector As String = "1" & "0" & "11111" & "0" & New String("1"c, 92)
        Menu.PrepararSeguridad(strVector)
        Menu.PonerLicencia()
        Using v As New Vigia(Function(f) Menu.Contestar(f, "equivocada"))
            Dim frm As New frmCxc_MenuPrincipal
            frm.Iniciar_Sistema()
            Assert.False(frm.IsDisposed)
            Assert.Contains("USUARIO DE PRUEBA", modNombreUsuarioAcceso)
            Assert.True(v.Mensajes.Count >= 1)
            Assert.Equal(Ano, modAno)
            Assert.Equal("BDCxc_" & Licencia & "_" & Ano, modstrBDCxc)
            Assert.Equal(Licencia, frm.sbaPrincipal.Panels(0).Text)
            Assert.Equal(Empresa, frm.sbaPrincipal.Panels(1).Text)
            Assert.Equal(Menu.Usuario, frm.sbaPrincipal.Panels(2).Text)
            Assert.True(frm.MovimientosToolStripMenuItem.Enabled)
            Assert.False(frm.CargosMúltiplesToolStripMenuItem.Enabled)
            Assert.False(frm.ClientesToolStripMenuItem1.Enabled)
            Assert.True(frm.CiudadesToolStripMenuItem1.Enabled)
            Assert.Equal(modNomMes, frm.lblNomMes.Text)
            Assert.False(String.IsNullOrEmpty(frm.lblNomMes.Text))
            frm.Timer1.Enabled = False
            frm.Dispose()
        End Using
    End Sub
End Class
