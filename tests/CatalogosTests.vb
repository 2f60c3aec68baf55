''' <summary>
''' Corre guiones sobre las ventanas modales del programa. Cuando se abre una ventana del tipo de un guion
''' registrado (en el orden registrado), el guion corre dentro del ciclo modal de esa ventana y la cierra
''' al terminar si sigue abierta; los MessageBox los contesta la Vigia. La primera falla de un guion y
''' cualquier ventana sin guion quedan para Revisar.
''' </summary>
Friend Class Guion
    Implements IDisposable
    ''' <summary>
    ''' Receives the program's message boxes and keeps their texts in Mensajes. Revisar checks that
    ''' list, and a test can also read it directly when it needs the exact order of messages.
    ''' </summary>
    Public ReadOnly Vigia As New Vigia()
    ''' <summary>
    ''' Registered scripts in the order they were registered. Atender takes the first entry whose
    ''' type is exactly the opened form's type and removes it. Two scripts for one form type
    ''' therefore run on that type's first and second openings, in registration order. When this
    ''' list is empty at Revisar, every script has run.
    ''' </summary>
    Private ReadOnly pasos As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>
    ''' Holds only the first exception seen, from a failing script or an unscripted window. Later
    ''' ones are dropped, so Revisar reports the earliest cause rather than its knock-on effects.
    ''' </summary>
    Private Falla As Exception
    ''' <summary>
    ''' Set by AbrirMenu and disposed by Dispose. It stays Nothing when a test never opens the menu.
    ''' </summary>
    Private frmMenu As frmCxc_MenuPrincipal

    ''' <summary>El menu principal detras de la licencia, con este guion atendiendo las ventanas.</summary>
    Public Function AbrirMenu() As frmCxc_MenuPrincipal
        ' The menu is opened through Menu.AbrirMenu with this guion's Vigia, so the messages
        ' raised while opening also land in Vigia.Mensajes.
        frmMenu = Menu.AbrirMenu(Vigia)
        ' The menu's Timer1 is stopped so its Tick handler cannot run between the scripted steps
        ' while modal loops pump messages.
        frmMenu.Timer1.Enabled = False
        ' The handler is attached only after AbrirMenu returns. Windows raised while the menu
        ' opens are therefore not matched against the registered scripts.
        Vigia.Manejador = AddressOf Atender
        Return frmMenu
    End Function

    ''' <summary>
    ''' Antes de AbrirMenu: los parametros de Cxc con la interfase a contabilidad encendida (posicion 1 del
    ''' vector).
    ''' </summary>
    Public Sub InterfaseContable()
        ' Reads the whole parameter vector so that every position except the first can be written
        ' back unchanged.
        Dim strVecAntes As String = CStr(Prueba.Escalar("BDCxc", "SELECT CxcPrm_Vec FROM CxcPrm"))
        ' Mid(strVecAntes, 2) is everything from the second character on, so only position 1
        ' becomes "1". For example, a vector of 100 zeros becomes "1" followed by 99 zeros. Each
        ' call rewrites every row of CxcPrm.
        Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0", "1" & Mid(strVecAntes, 2))
    End Sub

    ''' <summary>
    ''' The wrapper casts the Form back to T. Atender only runs a script on a form whose runtime
    ''' type is exactly T, so the cast matches the window it is given. A script must be registered
    ''' before the call that opens its window, or Atender treats that window as unscripted.
    ''' </summary>
    Public Sub Al(Of T As Form)(ByVal accion As Action(Of T))
        pasos.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) accion(DirectCast(f, T))))
    End Sub

    ''' <summary>
    ''' Handler for each window the Vigia passes in. Both branches only queue work with BeginInvoke
    ''' and return True at once, so the script or the close runs later on the form's own message
    ''' loop, once its modal loop is pumping.
    ''' </summary>
    Private Function Atender(ByVal f As Form) As Boolean
        ' Matching uses Type identity (Is), not assignability. A form derived from a scripted type
        ' does not pick up that script.
        Dim i As Integer = pasos.FindIndex(Function(p) p.Key Is f.GetType())
        If i < 0 Then
            ' An unexpected window counts as a failure only if nothing failed earlier, so the
            ' first cause is kept.
            If Falla Is Nothing Then Falla = New Exception("Ventana sin guion: " & f.GetType().Name)
            ' The close is posted so that the window's ShowDialog returns and the test is not left
            ' waiting on a modal form nobody drives.
            f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
            Return True
        End If
        Dim accion As Action(Of Form) = pasos(i).Value
        ' The entry is removed before the script runs. If the script opens another form of the
        ' same type, that form gets the next script. A script that throws still counts as having
        ' run, and its failure surfaces through Falla.
        pasos.RemoveAt(i)
        f.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                ' The script runs inside the modal loop of f, so it
                                                ' can click buttons that open further dialogs, which
                                                ' nest through this same handler.
                                                accion(f)
                                            Catch ex As Exception
                                                ' Exceptions are caught here because letting them
                                                ' escape would throw out of the modal message loop
                                                ' instead of reaching the test. Only the first one
                                                ' is kept.
                                                If Falla Is Nothing Then Falla = ex
                                            End Try
                                            ' Closes the window when the script left it open,
                                            ' which ends its ShowDialog. IsDisposed is checked
                                            ' first because a script may already have closed and
                                            ' disposed the form. Visible is false once it was
                                            ' closed.
                                            If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                        End Sub))
        Return True
    End Function

    ''' <summary>
    ''' Lanza la primera falla de los guiones, revisa que todos hayan corrido y que no haya mas mensajes que
    ''' las confirmaciones de baja y los strPermitidos.
    ''' </summary>
    Public Sub Revisar(ByVal ParamArray strPermitidos() As String)
        If Falla IsNot Nothing Then Throw New Exception("Falla en un guion: " & Falla.Message & vbLf & Vigia.Todo(), Falla)
        ' Names each leftover script's form type, so the failure shows which windows never opened.
        Assert.True(pasos.Count = 0, "Guiones sin correr: " & String.Join(", ", pasos.ConvertAll(Function(p) p.Key.Name)))
        ' Messages that start with "Desea borrar" are always allowed. Any other message must equal
        ' one of strPermitidos exactly; Array.IndexOf is a case-sensitive, whole-string match.
        Dim otros As List(Of String) = Vigia.Mensajes.FindAll(Function(m) Not m.StartsWith("Desea borrar") AndAlso Array.IndexOf(strPermitidos, m) < 0)
        Assert.True(otros.Count = 0, "Mensajes: " & String.Join(vbLf, otros))
    End Sub

    ''' <summary>Los renglones de la consulta: campos recortados unidos por | y renglones por ;.</summary>
    Public Shared Function Filas(ByVal strBD As String, ByVal strSql As String) As String
        ' Used to compare a whole table with one expected string, for example two rows ("001",
        ' "MAYOREO NORTE ") and ("002", "MENUDEO") give "001|MAYOREO NORTE;002|MENUDEO". A query
        ' with no rows gives "".
        Dim lst As New List(Of String)
        For Each r As DataRow In Prueba.Tabla(strBD, strSql).Rows
            Dim val As New List(Of String)
            For Each o As Object In r.ItemArray
                ' DBNull becomes an empty field, so a trailing null column leaves a trailing "|",
                ' as in "001|NORTE CENTRO|1105 0001 0001|LOCALES|1|". CStr formats numbers with
                ' the current culture, so a four-decimal column reads like "15.0000".
                val.Add(If(TypeOf o Is DBNull, "", CStr(o).Trim))
            Next
            lst.Add(String.Join("|", val))
        Next
        Return String.Join(";", lst)
    End Function

    ''' <summary>Los renglones que muestra la rejilla de una busqueda.</summary>
    Public Shared Function Renglones(ByVal grd As DataGrid) As Integer
        ' Counts the items in the binding list that the grid shows, through the same DataSource
        ' and DataMember pair the grid binds to. This is what the grid lists rather than a
        ' separate query of the table.
        Return grd.BindingContext(grd.DataSource, grd.DataMember).Count
    End Function

    ''' <summary>Escoge en la busqueda el renglon de la clave (o el primero) y lo regresa con Insertar.</summary>
    Public Shared Sub Escoger(ByVal grd As DataGrid, ByVal btnInsertar As ToolStripButton, Optional ByVal strClave As String = Nothing)
        ' Without a key, row 0 is chosen. The Grupos test relies on this after filtering on "MENU"
        ' leaves a single row.
        Dim intRenglon As Integer = 0
        If strClave IsNot Nothing Then
            ' -1 marks "not found". The loop compares the trimmed first column with the key and
            ' keeps the last matching row.
            intRenglon = -1
            For i As Integer = 0 To Renglones(grd) - 1
                If CStr(grd(i, 0)).Trim = strClave Then intRenglon = i
            Next
            ' Fails the script with a readable message instead of selecting row -1. Because it
            ' runs inside a script, the failure reaches the test through Falla.
            Assert.True(intRenglon >= 0, "La busqueda no muestra " & strClave)
        End If
        ' The current row is set before Insertar is clicked, so the search form hands back the
        ' chosen row to the form that called it.
        grd.CurrentRowIndex = intRenglon
        btnInsertar.PerformClick()
    End Sub

    ''' <summary>Una tecla sobre el control, como la oprime el usuario (su KeyDown).</summary>
    Public Shared Sub Tecla(ByVal ctl As Control, ByVal k As Keys)
        ' OnKeyDown is protected, so it is invoked through reflection on Control. Virtual dispatch
        ' reaches any override, and the call raises the KeyDown handlers the forms attach, without
        ' needing focus or the message queue.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Abre la forma como la abre la forma que la llama (New y ShowDialog).</summary>
    Public Shared Sub Abrir(Of T As {Form, New})()
        ' A new instance is shown modally, the way a calling form opens it. ShowDialog blocks
        ' until the registered script for T (and any nested ones) finishes and Atender closes the
        ' window.
        Dim f As New T
        f.ShowDialog()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The Vigia is disposed before the menu. The menu is skipped when AbrirMenu was never
        ' called.
        Vigia.Dispose()
        If frmMenu IsNot Nothing Then frmMenu.Dispose()
    End Sub
End Class

''' <summary>
''' Los catalogos, cada uno por su propia forma como la abre el menu o la forma que la llama: dos
''' altas, un cambio, la consulta, una baja y un campo requerido vacio con el mensaje de la forma.
''' </summary>
Public Class CatalogosTests
    <Fact>
    Public Sub Grupos_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        ' The groups table is emptied so that the script's keys 001 to 003 start from nothing.
        Prueba.Vaciar("BDOpe", "OpeGpo")
        Dim strMsg As String = ""
        ' Using runs Dispose even when a script failure or an assertion throws, closing the Vigia
        ' and the menu.
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            ' One script drives the whole round: two adds, a change by retyping an existing key, a
            ' save with no description to get the required-field message, then a lookup through
            ' the search form and a delete.
            g.Al(Of frmCxc_AltaGrupos)(Sub(f)
                                           f.txtCve.Text = "001" : f.txtDesc.Text = "MAYOREO" : f.GuardarToolStripButton.PerformClick()
                                           f.txtCve.Text = "002" : f.txtDesc.Text = "MENUDEO" : f.GuardarToolStripButton.PerformClick()
                                           ' Typing an existing key loads its record into the
                                           ' form; the next assertion depends on that.
                                           f.txtCve.Text = "001"
                                           Assert.Equal("MAYOREO", f.txtDesc.Text)
                                           f.txtDesc.Text = "MAYOREO NORTE" : f.GuardarToolStripButton.PerformClick()
                                           f.txtCve.Text = "003" : f.GuardarToolStripButton.PerformClick()
                                           ' The message is read inside the script because the
                                           ' form is closed once the script ends. strMsg carries
                                           ' it out to the assertion after Using.
                                           strMsg = f.ErrorProv.GetError(f.txtDesc)
                                           f.NuevoToolStripButton.PerformClick()
                                           ' Opens frmCxc_ConsultaGrupos modally. The script
                                           ' registered below runs there, and its selection
                                           ' returns 002 to this form.
                                           f.ConsultaToolStripButton.PerformClick()
                                           Assert.Equal("002", f.txtCve.Text)
                                           Assert.Equal("MENUDEO", f.txtDesc.Text)
                                           ' The delete asks a "Desea borrar" confirmation, which
                                           ' Revisar always allows.
                                           f.BorrarToolStripButton.PerformClick()
                                       End Sub)
            ' Typing "MENU" leaves only MENUDEO in the search, so Escoger without a key picks it
            ' as row 0.
            g.Al(Of frmCxc_ConsultaGrupos)(Sub(c)
                                               c.txtNombre.Text = "MENU"
                                               Guion.Escoger(c.grdGpo, c.InsertarToolStripButton)
                                           End Sub)
            ' The click opens frmCxc_AltaGrupos, and the whole script chain has run before
            ' PerformClick returns.
            frm.GruposToolStripMenuItem.PerformClick()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        ' 002 was deleted, 001 kept its changed description, and 003 was never saved, so exactly
        ' one row remains.
        Assert.Equal("001|MAYOREO NORTE", Guion.Filas("BDOpe", "SELECT OpeGpo_Clave, OpeGpo_Desc FROM OpeGpo ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub Tipos_de_movimiento_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDCxc", "CxcTip")
        Prueba.Vaciar("BDOpe", "OpeGpo")
        Prueba.Vaciar("BDCnt", "CntCat")
        ' Seeds the group and a four-level account chain that the type's account segments refer
        ' to.
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo VALUES ('001', 'MAYOREO', NULL, 0, '0')")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES ('1105', 'CLIENTES'), ('1105 0001', 'NACIONALES'), ('1105 0001 0001', 'LOCALES'), ('1105 0001 0002', 'FORANEOS')")
        Dim strMsg As String = ""
        Using g As New Guion()
            ' Con la interfase a contabilidad el tipo pide su cuenta de ultimo nivel.
            g.InterfaseContable()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_AltaTipos)(Sub(f)
                                          f.txtCve.Text = "002" : f.txtDes.Text = "FACTURA" : f.cmbNat.SelectedIndex = 0 : f.txtGpo.Text = "001"
                                          f.txtCc1.Text = "1105" : f.txtCc2.Text = "0001" : f.txtCc3.Text = "0001"
                                          ' La cuenta complementaria se guarda con el nombre de su ultimo nivel.
                                          f.txtCc1x.Text = "1105" : f.txtcc2x.Text = "0001" : f.txtcc3x.Text = "0002" : Guion.Tecla(f.txtcc4x, Keys.Enter)
                                          f.GuardarToolStripButton.PerformClick()
                                          f.txtCve.Text = "003" : f.txtDes.Text = "NOTA DE CARGO" : f.cmbNat.SelectedIndex = 0 : f.txtGpo.Text = "001"
                                          f.txtCc1.Text = "1105" : f.txtCc2.Text = "0001" : f.txtCc3.Text = "0002" : f.GuardarToolStripButton.PerformClick()
                                          f.txtCve.Text = "002"
                                          Assert.Equal("FACTURA", f.txtDes.Text)
                                          Assert.Equal("0001", f.txtCc3.Text)
                                          f.txtDes.Text = "FACTURA DE CONTADO" : f.GuardarToolStripButton.PerformClick()
                                          ' A new key with no description, to get the
                                          ' required-field message on txtDes.
                                          f.txtCve.Text = "004" : f.cmbNat.SelectedIndex = 0 : f.GuardarToolStripButton.PerformClick()
                                          strMsg = f.ErrorProv.GetError(f.txtDes)
                                          f.NuevoToolStripButton.PerformClick()
                                          ' mnuConTip opens frmCxc_ConsultarTipos, whose script
                                          ' picks 003. The assertion then shows that record loaded
                                          ' before it is deleted.
                                          f.mnuConTip.PerformClick()
                                          Assert.Equal("NOTA DE CARGO", f.txtDes.Text)
                                          f.BorrarToolStripButton.PerformClick()
                                      End Sub)
            g.Al(Of frmCxc_ConsultarTipos)(Sub(c) Guion.Escoger(c.grdTip, c.InsertarToolStripButton, "003"))
            frm.TipoDeMovimientoToolStripMenuItem.PerformClick()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        ' Only 002 survives, with its changed description, its group name, both accounts and the
        ' name of the complementary account's last level.
        Assert.Equal("002|FACTURA DE CONTADO|0|001|MAYOREO|1105 0001 0001|1105 0001 0002|FORANEOS", Guion.Filas("BDCxc", "SELECT CxcTip_Tip, CxcTip_Des, CxcTip_Nat, CxcTip_Gpo, CxcTip_Dgp, CxcTip_Cta, CxcTip_Ct2, CxcTip_Ct2Nom FROM CxcTip ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub Ciudades_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeCiu")
        Dim strMsg As String = ""
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_AltaCiudades)(Sub(f)
                                             ' Fields are set directly, not by keystroke, so
                                             ' Guardar reads whatever the text boxes hold at that
                                             ' moment.
                                             f.txtClaveCiudad.Text = "001" : f.cstrNombreCiudad.Text = "MONTERREY" : f.cstrNombreEstado.Text = "NUEVO LEON" : f.cstrNombrePais.Text = "MEXICO"
                                             f.GuardarToolStripButton.PerformClick()
                                             f.txtClaveCiudad.Text = "002" : f.cstrNombreCiudad.Text = "SALTILLO" : f.cstrNombreEstado.Text = "COAHUILA" : f.cstrNombrePais.Text = "MEXICO"
                                             f.GuardarToolStripButton.PerformClick()
                                             f.txtClaveCiudad.Text = "001"
                                             Assert.Equal("MONTERREY", f.cstrNombreCiudad.Text)
                                             f.cstrNombreEstado.Text = "N.L." : f.GuardarToolStripButton.PerformClick()
                                             f.txtClaveCiudad.Text = "003" : f.GuardarToolStripButton.PerformClick()
                                             strMsg = f.ErrorProv.GetError(f.cstrNombreCiudad)
                                             f.NuevoToolStripButton.PerformClick()
                                             f.ConsultaToolStripButton.PerformClick()
                                             Assert.Equal("SALTILLO", f.cstrNombreCiudad.Text)
                                             f.BorrarToolStripButton.PerformClick()
                                         End Sub)
            ' Key 002 is chosen by value, so the assertion that follows sees SALTILLO loaded and
            ' deletes it.
            g.Al(Of frmCxc_ConsultaCiudades)(Sub(c) Guion.Escoger(c.grdCiudades, c.InsertarToolStripButton, "002"))
            frm.CiudadesToolStripMenuItem.PerformClick()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        ' SELECT * compares every column, so the expected string fixes the table's column order as
        ' well as its values.
        Assert.Equal("001|MONTERREY|N.L.|MEXICO", Guion.Filas("BDOpe", "SELECT * FROM OpeCiu ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub Selecciones_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeSel")
        Dim strMsg As String = ""
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_AltaSel2)(Sub(f)
                                         f.txtCve.Text = "001" : f.txtDesc.Text = "PREFERENTES" : f.GuardarToolStripButton.PerformClick()
                                         f.txtCve.Text = "002" : f.txtDesc.Text = "MOROSOS" : f.GuardarToolStripButton.PerformClick()
                                         f.txtCve.Text = "001"
                                         Assert.Equal("PREFERENTES", f.txtDesc.Text)
                                         f.txtDesc.Text = "PREFERENTES ORO" : f.GuardarToolStripButton.PerformClick()
                                         f.txtCve.Text = "003" : f.GuardarToolStripButton.PerformClick()
                                         strMsg = f.ErrorProv.GetError(f.txtDesc)
                                         f.NuevoToolStripButton.PerformClick()
                                         f.ConsultaToolStripButton.PerformClick()
                                         Assert.Equal("MOROSOS", f.txtDesc.Text)
                                         f.BorrarToolStripButton.PerformClick()
                                     End Sub)
            g.Al(Of frmCxc_ConsultarSelecciones)(Sub(c) Guion.Escoger(c.grdSel, c.InsertarToolStripButton, "002"))
            ' Opening the form from the menu instead of with Guion.Abrir shows that the menu item
            ' reaches frmCxc_AltaSel2.
            frm.SeleccionesToolStripMenuItem.PerformClick()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        Assert.Equal("001|PREFERENTES ORO", Guion.Filas("BDOpe", "SELECT * FROM OpeSel ORDER BY 1"))
    End Sub

    ''' <summary>Zonas, como las abre Alta de zonas de la forma de clientes, con la interfase a contabilidad.</summary>
    <Fact>
    Public Sub Zonas_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        ' The IVA table is emptied too, then re-seeded with row "1", because each zone refers to
        ' it through txtTabIva.
        Prueba.Vaciar("BDOpe", "OpeZon", "OpeIva")
        Prueba.Vaciar("BDCnt", "CntCat")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeIva VALUES ('1', 16, '0')")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES ('1105', 'CLIENTES'), ('1105 0001', 'NACIONALES'), ('1105 0001 0001', 'LOCALES')")
        Dim strMsg As String = ""
        Using g As New Guion()
            g.InterfaseContable()
            ' The menu is opened only for its setup; the form itself is shown below with
            ' Guion.Abrir.
            g.AbrirMenu()
            g.Al(Of frmCxc_AltaZonas)(Sub(f)
                                          f.txtCve.Text = "001" : f.txtDesc.Text = "NORTE" : f.txtTabIva.Text = "1"
                                          f.txtCc1.Text = "1105" : f.txtCc2.Text = "0001" : f.txtCc3.Text = "0001" : f.GuardarToolStripButton.PerformClick()
                                          f.txtCve.Text = "002" : f.txtDesc.Text = "SUR" : f.txtTabIva.Text = "1"
                                          f.txtCc1.Text = "1105" : f.txtCc2.Text = "0001" : f.txtCc3.Text = "0001" : f.GuardarToolStripButton.PerformClick()
                                          f.txtCve.Text = "001"
                                          Assert.Equal("NORTE", f.txtDesc.Text)
                                          Assert.Equal("0001", f.txtCc3.Text)
                                          f.txtDesc.Text = "NORTE CENTRO" : f.GuardarToolStripButton.PerformClick()
                                          f.txtCve.Text = "003" : f.GuardarToolStripButton.PerformClick()
                                          strMsg = f.ErrorProv.GetError(f.txtDesc)
                                          f.NuevoToolStripButton.PerformClick()
                                          f.ConsultaToolStripButton.PerformClick()
                                          Assert.Equal("SUR", f.txtDesc.Text)
                                          f.BorrarToolStripButton.PerformClick()
                                      End Sub)
            g.Al(Of frmCxc_ConsultarZonas)(Sub(c) Guion.Escoger(c.grdZon, c.InsertarToolStripButton, "002"))
            ' Blocks here until the AltaZonas script and the nested ConsultarZonas script have
            ' both run.
            Guion.Abrir(Of frmCxc_AltaZonas)()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        ' The trailing "|" is the last column of OpeZon, which is null for this row.
        Assert.Equal("001|NORTE CENTRO|1105 0001 0001|LOCALES|1|", Guion.Filas("BDOpe", "SELECT * FROM OpeZon ORDER BY 1"))
    End Sub

    ''' <summary>Tablas de IVA, como las abre Alta de ivas de la forma de clientes (la primera sin tocar el DIOT).</summary>
    <Fact>
    Public Sub Tablas_de_iva_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeIva")
        Dim strMsg As String = ""
        Using g As New Guion()
            g.AbrirMenu()
            g.Al(Of frmCxc_AltIva)(Sub(f)
                                       ' Enter is pressed on the percentage so the form's KeyDown
                                       ' handling runs before Guardar.
                                       f.txtCve.Text = "1" : f.txtIva.Text = "16" : Guion.Tecla(f.txtIva, Keys.Enter)
                                       f.GuardarToolStripButton.PerformClick()
                                       f.txtCve.Text = "2" : f.txtIva.Text = "8" : Guion.Tecla(f.txtIva, Keys.Enter) : f.cmbDiot.SelectedIndex = 1
                                       f.GuardarToolStripButton.PerformClick()
                                       f.txtCve.Text = "1"
                                       ' The stored percentage comes back with four decimals, as
                                       ' the final row "1|15.0000|0" also shows.
                                       Assert.Equal("16.0000", f.txtIva.Text)
                                       ' Guardar toma el porcentaje escrito aunque no se haya oprimido Enter.
                                       f.txtIva.Text = "15" : f.GuardarToolStripButton.PerformClick()
                                       ' Clearing txtIva is what triggers the required-field
                                       ' message read just below.
                                       f.txtCve.Text = "3" : f.txtIva.Text = "" : f.GuardarToolStripButton.PerformClick()
                                       strMsg = f.ErrorProv.GetError(f.txtIva)
                                       f.NuevoToolStripButton.PerformClick()
                                       f.mnuConIva.PerformClick()
                                       Assert.Equal("8.0000", f.txtIva.Text)
                                       f.BorrarToolStripButton.PerformClick()
                                   End Sub)
            g.Al(Of frmCxc_ConsultarIvas)(Sub(c) Guion.Escoger(c.grdIva, c.InsertarToolStripButton, "2"))
            Guion.Abrir(Of frmCxc_AltIva)()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        ' Only table 1 remains, with the changed percentage and its DIOT column untouched; table 2
        ' was deleted.
        Assert.Equal("1|15.0000|0", Guion.Filas("BDOpe", "SELECT * FROM OpeIva ORDER BY 1"))
    End Sub

    ''' <summary>Agentes, como los abre Alta de agentes de la forma de clientes.</summary>
    <Fact>
    Public Sub Agentes_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeAge", "OpeGpo")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo VALUES ('001', 'MAYOREO', NULL, 0, '0')")
        Dim strMsg As String = ""
        Using g As New Guion()
            g.AbrirMenu()
            g.Al(Of frmCxc_AltaAgente)(Sub(f)
                                           f.txtCve.Text = "0001" : f.txtDesc.Text = "JUAN PEREZ" : f.txtGpo.Text = "001" : f.GuardarToolStripButton.PerformClick()
                                           f.txtCve.Text = "0002" : f.txtDesc.Text = "ANA LOPEZ" : f.txtGpo.Text = "001" : f.GuardarToolStripButton.PerformClick()
                                           f.txtCve.Text = "0001"
                                           Assert.Equal("JUAN PEREZ", f.txtDesc.Text)
                                           f.txtDesc.Text = "JUAN PEREZ R" : f.GuardarToolStripButton.PerformClick()
                                           f.txtCve.Text = "0003" : f.GuardarToolStripButton.PerformClick()
                                           strMsg = f.ErrorProv.GetError(f.txtDesc)
                                           f.NuevoToolStripButton.PerformClick()
                                           ' ToolStripButton4 opens frmCxc_ConsultarAgentes, as
                                           ' the assertion on the loaded 0002 record shows.
                                           f.ToolStripButton4.PerformClick()
                                           Assert.Equal("ANA LOPEZ", f.txtDesc.Text)
                                           f.BorrarToolStripButton.PerformClick()
                                       End Sub)
            g.Al(Of frmCxc_ConsultarAgentes)(Sub(c) Guion.Escoger(c.grdAge, c.InsertarToolStripButton, "0002"))
            Guion.Abrir(Of frmCxc_AltaAgente)()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        Assert.Equal("0001|JUAN PEREZ R|001", Guion.Filas("BDOpe", "SELECT * FROM OpeAge ORDER BY 1"))
    End Sub

    ''' <summary>Localizaciones, como las abre el boton Alta de Mantenimiento > Parametros.</summary>
    <Fact>
    Public Sub Localizaciones_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Dim strMsg As String = ""
        Using g As New Guion()
            g.AbrirMenu()
            ' Emptied after the menu opens, so whatever CxcLoc holds when the menu opens is
            ' cleared before the script runs.
            Prueba.Vaciar("BDCxc", "CxcLoc")
            g.Al(Of frmCxc_AltaLoc)(Sub(f)
                                        f.txtClave.Text = "001" : f.cstrLoc1.Text = "MATRIZ" : f.cStrUrl.Text = "matriz.example" : f.GuardarToolStripButton.PerformClick()
                                        f.txtClave.Text = "002" : f.cstrLoc1.Text = "SUCURSAL" : f.GuardarToolStripButton.PerformClick()
                                        f.txtClave.Text = "001"
                                        Assert.Equal("MATRIZ", f.cstrLoc1.Text)
                                        f.cstrLoc1.Text = "MATRIZ CENTRO" : f.GuardarToolStripButton.PerformClick()
                                        f.txtClave.Text = "003" : f.GuardarToolStripButton.PerformClick()
                                        strMsg = f.ErrorProv.GetError(f.cstrLoc1)
                                        f.NuevoToolStripButton.PerformClick()
                                        f.ConsultaToolStripButton.PerformClick()
                                        Assert.Equal("SUCURSAL", f.cstrLoc1.Text)
                                        f.BorrarToolStripButton.PerformClick()
                                    End Sub)
            g.Al(Of frmCxc_ConsultaLoc)(Sub(c) Guion.Escoger(c.grdLoc, c.InsertarToolStripButton, "002"))
            Guion.Abrir(Of frmCxc_AltaLoc)()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        ' The URL typed for 001 survives both the change and the delete of 002.
        Assert.Equal("001|MATRIZ CENTRO|matriz.example", Guion.Filas("BDCxc", "SELECT * FROM CxcLoc ORDER BY 1"))
    End Sub

    ''' <summary>Centros de costo: nada en el programa abre esta forma; se abre como la abriria quien la llamara.</summary>
    <Fact>
    Public Sub Centros_de_costo_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDCnt", "CntCec")
        Dim strMsg As String = ""
        Using g As New Guion()
            g.AbrirMenu()
            g.Al(Of frmCxc_AltaCenCosto)(Sub(f)
                                             f.txtCc.Text = "001" : f.txtDesc.Text = "VENTAS" : f.GuardarToolStripButton.PerformClick()
                                             f.txtCc.Text = "002" : f.txtDesc.Text = "COBRANZA" : f.GuardarToolStripButton.PerformClick()
                                             f.txtCc.Text = "001"
                                             Assert.Equal("VENTAS", f.txtDesc.Text)
                                             f.txtDesc.Text = "VENTAS NORTE" : f.GuardarToolStripButton.PerformClick()
                                             f.txtCc.Text = "003" : f.GuardarToolStripButton.PerformClick()
                                             strMsg = f.ErrorProv.GetError(f.txtDesc)
                                             f.NuevoToolStripButton.PerformClick()
                                             f.ConsultaToolStripButton.PerformClick()
                                             Assert.Equal("COBRANZA", f.txtDesc.Text)
                                             f.BorrarToolStripButton.PerformClick()
                                         End Sub)
            g.Al(Of frmCxc_ConsultaCec)(Sub(c) Guion.Escoger(c.grdCec, c.InsertarToolStripButton, "002"))
            ' Opened directly with Guion.Abrir, since the menu is not used to reach this form.
            Guion.Abrir(Of frmCxc_AltaCenCosto)()
            g.Revisar()
        End Using
        Assert.Equal("Este campo requiere información", strMsg)
        Assert.Equal("001|VENTAS NORTE", Guion.Filas("BDCnt", "SELECT * FROM CntCec ORDER BY 1"))
    End Sub

    ''' <summary>
    ''' Bancos, como los abre Alta de bancos de la forma de movimientos. El formato de cheque es un archivo de la
    ''' instalacion (Program Files\Sistemas SIERRA\Cheques Poliza\Reps\Cheque001.rpt): se pone uno en una carpeta
    ''' temporal que hace de Program Files.
    ''' </summary>
    <Fact>
    Public Sub Bancos_alta_cambio_consulta_y_baja()
        Prueba.CrearBases()
        Prueba.Vaciar("BDCnt", "ChpBan", "ChpSatBan", "CntCat")
        Prueba.Ejecutar("BDCnt", "INSERT INTO ChpSatBan VALUES ('002', 'BANAMEX', 'BANCO NACIONAL DE MEXICO')")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES ('1102', 'BANCOS'), ('1102 0001', 'BANAMEX'), ('1102 0002', 'BANORTE')")
        ' A temporary folder takes the place of Program Files, holding an empty Cheque001.rpt at
        ' the path under Reps.
        Dim strPF As String = IO.Path.Combine(IO.Path.GetTempPath(), "cxc-prueba-pf")
        IO.Directory.CreateDirectory(IO.Path.Combine(strPF, "Sistemas SIERRA", "Cheques Póliza", "Reps"))
        IO.File.WriteAllText(IO.Path.Combine(strPF, "Sistemas SIERRA", "Cheques Póliza", "Reps", "Cheque001.rpt"), "")
        ' The original values are kept for the Finally block, because environment variables are
        ' process-wide and would otherwise leak into later tests.
        Dim strAntes As String = Environment.GetEnvironmentVariable("programfiles")
        Dim strArq As String = Environment.GetEnvironmentVariable("processor_architecture")
        Environment.SetEnvironmentVariable("programfiles", strPF)
        ' processor_architecture is cleared so that "programfiles" is the variable pointing at the
        ' temporary folder.
        Environment.SetEnvironmentVariable("processor_architecture", Nothing)
        Dim strMsg As String = ""
        ' Fills every field a bank needs; the test passes an empty name to get the required-field
        ' message on txtNom.
        Dim Llenar As Action(Of frmCxc_AltaBancos, String, String, String) =
            Sub(f, strBan, strNom, strSub)
                f.txtBan.Text = strBan : f.txtCveSat.Text = "002" : f.txtNom.Text = strNom : f.txtSuc.Text = "CENTRO" : f.txtCtaBan.Text = "111"
                f.txtFol.Text = "1" : f.txtDig.Text = "4" : f.txtForChe.Text = "001" : f.nudMaxMov.Value = 10
                f.txtCc1.Text = "1102" : f.txtCc2.Text = strSub
            End Sub
        Try
            Using g As New Guion()
                g.AbrirMenu()
                g.Al(Of frmCxc_AltaBancos)(Sub(f)
                                               Llenar(f, "01", "BANAMEX", "0001") : f.GuardarToolStripButton.PerformClick()
                                               Llenar(f, "02", "BANORTE", "0002") : f.GuardarToolStripButton.PerformClick()
                                               f.txtBan.Text = "01"
                                               Assert.Equal("BANAMEX", f.txtNom.Text)
                                               Assert.Equal("0001", f.txtCc2.Text)
                                               f.txtSuc.Text = "NORTE" : f.GuardarToolStripButton.PerformClick()
                                               Llenar(f, "03", "", "0001") : f.GuardarToolStripButton.PerformClick()
                                               strMsg = f.ErrorProv.GetError(f.txtNom)
                                               f.NuevoToolStripButton.PerformClick()
                                               f.ConsultaToolStripButton.PerformClick()
                                               Assert.Equal("BANORTE", f.txtNom.Text)
                                               f.BorrarToolStripButton.PerformClick()
                                           End Sub)
                g.Al(Of frmCxc_ConsultarBancos)(Sub(c) Guion.Escoger(c.grdBan, c.InsertarToolStripButton, "02"))
                Guion.Abrir(Of frmCxc_AltaBancos)()
                g.Revisar()
            End Using
        Finally
            ' Runs even when the test fails: restores both variables and deletes the temporary
            ' folder with its contents.
            Environment.SetEnvironmentVariable("programfiles", strAntes)
            Environment.SetEnvironmentVariable("processor_architecture", strArq)
            IO.Directory.Delete(strPF, True)
        End Try
        Assert.Equal("Este campo requiere información", strMsg)
        ' Expected columns of the surviving bank, including the account built from its two
        ' segments ("1102 0001") and the changed branch "NORTE".
        Assert.Equal("01|BANAMEX|NORTE|111|1102 0001|1|0|4|001|10|002|N", Guion.Filas("BDCnt", "SELECT ChpBan_Num, ChpBan_Nom, ChpBan_Suc, ChpBan_CtaBco, ChpBan_CtaCnt, ChpBan_Fol, ChpBan_Mon, ChpBan_DigFol, ChpBan_Che, ChpBan_MaxMov, ChpBan_SatCveBan, ChpBan_NalExt FROM ChpBan ORDER BY 1"))
    End Sub

    ''' <summary>
    ''' Una zona asignada a un cliente, un tipo con movimientos y una ciudad de un proveedor no se dan de baja:
    ''' cada forma dice por que.
    ''' </summary>
    <Fact>
    Public Sub Bajas_de_zonas_y_tipos_en_uso_se_rechazan()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeZon", "OpeCli", "OpeCiu", "OpePrv")
        Prueba.Vaciar("BDCxc", "CxcTip", "CxcCdx")
        ' Each catalog row gets a row in another table that uses it: a client for the zone, a
        ' movement for the type, a supplier for the city.
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeZon VALUES ('001', 'NORTE', NULL, NULL, '1', NULL)")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Zon) VALUES ('00001', 'CLIENTE UNO', '001')")
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat) VALUES ('002', 'FACTURA', '0')")
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cli, CxcCdx_Tip) VALUES ('00001', '002')")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCiu VALUES ('003', 'TIJUANA', 'BAJA CALIFORNIA', 'MEXICO')")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpePrv (OpePrv_Ciu) VALUES ('003')")
        ' Exact texts of the refusal messages, including vbCr line breaks and trailing spaces,
        ' since Revisar and the assertion below match whole strings.
        Dim strZona As String = "No se permite la baja de esta zona" & vbCr & "001  NORTE" & vbCr & "Ya que está asignada a un cliente. "
        Dim strTipo As String = "No se permite la baja de este registro " & vbCr & "002 FACTURA" & vbCr & "Ya está asignado a un movimiento. "
        Dim strCiudad As String = "No se permite la baja de este registro " & vbCr & "003 TIJUANA" & vbCr & "Ya está asignado a un proveedor. "
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_AltaZonas)(Sub(f)
                                          f.txtCve.Text = "001" : f.BorrarToolStripButton.PerformClick()
                                      End Sub)
            ' The AltaZonas script is registered just before the form opens; the other two forms
            ' are opened from the menu the same way.
            Guion.Abrir(Of frmCxc_AltaZonas)()
            g.Al(Of frmCxc_AltaTipos)(Sub(f)
                                          f.txtCve.Text = "002" : f.BorrarToolStripButton.PerformClick()
                                      End Sub)
            frm.TipoDeMovimientoToolStripMenuItem.PerformClick()
            g.Al(Of frmCxc_AltaCiudades)(Sub(f)
                                             f.txtClaveCiudad.Text = "003" : f.BorrarToolStripButton.PerformClick()
                                         End Sub)
            frm.CiudadesToolStripMenuItem.PerformClick()
            ' Revisar accepts the three refusals.
            g.Revisar(strZona, strTipo, strCiudad)
            ' This assertion also proves that no "Desea borrar" confirmation appeared and that the
            ' three refusals came in this order.
            Assert.Equal(New String() {strZona, strTipo, strCiudad}, g.Vigia.Mensajes.ToArray())
        End Using
        ' Each refused row is still in its table.
        Assert.Equal("001", Guion.Filas("BDOpe", "SELECT OpeZon_Cve FROM OpeZon"))
        Assert.Equal("002", Guion.Filas("BDCxc", "SELECT CxcTip_Tip FROM CxcTip"))
        Assert.Equal("003", Guion.Filas("BDOpe", "SELECT OpeCiu_Cve FROM OpeCiu"))
    End Sub
End Class
