''' <summary>
''' Las busquedas y los reportes de catalogo: cada busqueda lista, filtra por nombre y regresa la
''' clave escogida al campo de la forma que la abrio; Reportes > Catalogos > Grupos y > Selecciones imprimen
''' sus renglones por el sustituto de Crystal.
''' </summary>
Public Class ConsultasTests
    ''' <summary>Doble clic sobre el renglon de la clave, la forma de escoger cuando Insertar esta apagado (modo reporte).</summary>
    Private Shared Sub DobleClic(ByVal grd As DataGrid, ByVal strClave As String)
        ' The search goes through every row and keeps the last one whose first column, trimmed,
        ' equals strClave. It stays -1 when none matches, and then the assertion fails and names
        ' the missing key.
        Dim intRenglon As Integer = -1
        For i As Integer = 0 To Guion.Renglones(grd) - 1
            If CStr(grd(i, 0)).Trim = strClave Then intRenglon = i
        Next
        Assert.True(intRenglon >= 0, "La busqueda no muestra " & strClave)
        grd.CurrentRowIndex = intRenglon
        ' DoubleClick is raised by reflection because OnDoubleClick is protected. In report mode
        ' this is the only way to choose, since Insertar is off.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grd, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Both catalog reports are opened from the Reportes menu with Insertar off. The groups report
    ''' prints all rows, while the selections report prints only the rows left by its filter.
    ''' </summary>
    <Fact>
    Public Sub Reportes_de_grupos_y_selecciones_imprimen_sus_renglones()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeGpo", "OpeSel")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo VALUES ('001', 'MAYOREO', NULL, 0, '0'), ('002', 'MENUDEO', NULL, 0, '0')")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeSel VALUES ('001', 'PREFERENTES'), ('002', 'MOROSOS')")
        Dim strGrupos As String = "", strSelecciones As String = ""
        ' Each g.Al is registered before the menu click that opens its form, in the order the
        ' forms are expected to appear. That is why two separate frmCxc_ImpReportes handlers are
        ' needed, one per report.
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_ConsultaGrupos)(Sub(c)
                                               ' Insertar is disabled when the search is opened
                                               ' from the Reportes menu, which shows that it is in
                                               ' report mode.
                                               Assert.False(c.InsertarToolStripButton.Enabled)
                                               Assert.Equal(2, Guion.Renglones(c.grdGpo))
                                               c.ImprimirToolStripButton.PerformClick()
                                           End Sub)
            ' RenderText turns the report into text containing the report name, its parameters and
            ' tab-separated rows; the assertions after the Using block search that text.
            g.Al(Of frmCxc_ImpReportes)(Sub(r) strGrupos = r.CrystalReportViewer1.ReportSource.RenderText())
            frm.GruposToolStripMenuItem1.PerformClick()
            g.Al(Of frmCxc_ConsultarSelecciones)(Sub(c)
                                                     Assert.False(c.InsertarToolStripButton.Enabled)
                                                     ' "MORO" leaves only MOROSOS of the two selections,
                                                     ' so PREFERENTES must be absent from the printout.
                                                     c.txtNombre.Text = "MORO"
                                                     c.ImprimirToolStripButton.PerformClick()
                                                 End Sub)
            g.Al(Of frmCxc_ImpReportes)(Sub(r) strSelecciones = r.CrystalReportViewer1.ReportSource.RenderText())
            frm.SeleccionesToolStripMenuItem1.PerformClick()
            g.Revisar()
        End Using
        Assert.Contains("cyrGrupos", strGrupos)
        ' The NombreEmpresa parameter carries Prueba.Empresa.
        Assert.Contains("NombreEmpresa = " & Prueba.Empresa, strGrupos)
        Assert.Contains("001" & vbTab & "MAYOREO", strGrupos)
        Assert.Contains("002" & vbTab & "MENUDEO", strGrupos)
        Assert.Contains("cyrSelecciones", strSelecciones)
        Assert.Contains("002" & vbTab & "MOROSOS", strSelecciones)
        Assert.DoesNotContain("PREFERENTES", strSelecciones)
    End Sub

    ''' <summary>
    ''' La busqueda de grupos desde el grupo de Altas > Tipo de movimiento; despues, un filtro sin renglones
    ''' no regresa nada y deja el campo como estaba.
    ''' </summary>
    <Fact>
    Public Sub Grupos_se_buscan_por_nombre_y_regresan_al_grupo_del_tipo()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeGpo")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo VALUES ('001', 'MAYOREO', NULL, 0, '0'), ('002', 'MENUDEO', NULL, 0, '0'), ('003', 'MEDIO MAYOREO', NULL, 0, '0')")
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_AltaTipos)(Sub(f)
                                          ' Type 009 is a new code typed before the group
                                          ' searches.
                                          f.txtCve.Text = "009"
                                          ' The first click opens the first registered
                                          ' ConsultaGrupos, which picks 003. The second click
                                          ' opens the one filtered to "NINGUNO", which returns
                                          ' nothing, so txtGpo stays 003.
                                          f.mnuConGpo.PerformClick()
                                          Assert.Equal("003", f.txtGpo.Text)
                                          Assert.Equal("MEDIO MAYOREO", f.lblGpo.Text)
                                          f.mnuConGpo.PerformClick()
                                          Assert.Equal("003", f.txtGpo.Text)
                                          ' modClaveGpo is where the search leaves the chosen key.
                                          ' It is "" after Insertar on an empty grid.
                                          Assert.Equal("", modClaveGpo)
                                      End Sub)
            g.Al(Of frmCxc_ConsultaGrupos)(Sub(c)
                                               ' When opened from a field rather than from
                                               ' Reportes, Insertar is enabled.
                                               Assert.True(c.InsertarToolStripButton.Enabled)
                                               Assert.Equal(3, Guion.Renglones(c.grdGpo))
                                               c.txtNombre.Text = "MAYOREO"
                                               ' "MAYOREO" matches both MAYOREO and MEDIO MAYOREO,
                                               ' so 2 of the 3 rows remain.
                                               Assert.Equal(2, Guion.Renglones(c.grdGpo))
                                               Guion.Escoger(c.grdGpo, c.InsertarToolStripButton, "003")
                                           End Sub)
            g.Al(Of frmCxc_ConsultaGrupos)(Sub(c)
                                               c.txtNombre.Text = "NINGUNO"
                                               Assert.Equal(0, Guion.Renglones(c.grdGpo))
                                               ' Insertar is clicked with no rows, which is the
                                               ' case that must leave the caller's field as it was.
                                               c.InsertarToolStripButton.PerformClick()
                                           End Sub)
            ' This menu click opens frmCxc_AltaTipos, and the handler above runs both searches
            ' from inside it.
            frm.TipoDeMovimientoToolStripMenuItem.PerformClick()
            g.Revisar()
        End Using
    End Sub

    ''' <summary>
    ''' Las selecciones y las localizaciones desde Mantenimiento > Parametros (abierto en modo reporte: la
    ''' seleccion se escoge con doble clic; la localizacion abre su busqueda fuera de ese modo).
    ''' </summary>
    <Fact>
    Public Sub Selecciones_y_localizaciones_se_buscan_desde_los_parametros()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeSel")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeSel VALUES ('001', 'PREFERENTES'), ('002', 'MOROSOS'), ('003', 'MOROSOS GRAVES')")
        Dim strReporte As String = ""
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            Prueba.Vaciar("BDCxc", "CxcLoc")
            Prueba.Ejecutar("BDCxc", "INSERT INTO CxcLoc VALUES ('001', 'MATRIZ', NULL), ('002', 'SUCURSAL NORTE', NULL)")
            g.Al(Of frmCxc_ManParametros)(Sub(f)
                                             ' mnuConSel opens the selection search in report
                                             ' mode, where 003 is chosen by double click. btnLoc
                                             ' opens the location search, which chooses with
                                             ' Insertar and fills lblNumLoc and lblNombreLoc.
                                             f.mnuConSel.PerformClick()
                                             Assert.Equal("003", f.txtSel.Text)
                                             f.btnLoc.PerformClick()
                                             Assert.Equal("002", f.lblNumLoc.Text)
                                             Assert.Equal("SUCURSAL NORTE", f.lblNombreLoc.Text)
                                         End Sub)
            g.Al(Of frmCxc_ConsultarSelecciones)(Sub(c)
                                                     Assert.Equal(3, Guion.Renglones(c.grdSel))
                                                     c.txtNombre.Text = "MORO"
                                                     ' "MORO" matches MOROSOS and MOROSOS GRAVES, so 2 of
                                                     ' the 3 rows remain.
                                                     Assert.Equal(2, Guion.Renglones(c.grdSel))
                                                     DobleClic(c.grdSel, "003")
                                                 End Sub)
            g.Al(Of frmCxc_ConsultaLoc)(Sub(c)
                                            Assert.Equal(2, Guion.Renglones(c.grdLoc))
                                            c.txtNombre.Text = "NORTE"
                                            Assert.Equal(1, Guion.Renglones(c.grdLoc))
                                            ' Printing happens before choosing, so the report
                                            ' holds only the filtered row. With one row left, the
                                            ' location returned is 002.
                                            c.ImprimirToolStripButton.PerformClick()
                                            Guion.Escoger(c.grdLoc, c.InsertarToolStripButton)
                                        End Sub)
            g.Al(Of frmCxc_ImpReportes)(Sub(r) strReporte = r.CrystalReportViewer1.ReportSource.RenderText())
            frm.ParámetrosToolStripMenuItem.PerformClick()
            g.Revisar()
        End Using
        Assert.Contains("cyrLoc", strReporte)
        Assert.Contains("002" & vbTab & "SUCURSAL NORTE", strReporte)
        ' MATRIZ was filtered out by "NORTE", so it must not be printed.
        Assert.DoesNotContain("MATRIZ", strReporte)
    End Sub

    ''' <summary>Las zonas desde el filtro de zona de Reportes > Catalogos > Clientes (modo reporte: doble clic).</summary>
    <Fact>
    Public Sub Zonas_se_buscan_por_nombre_desde_la_consulta_de_clientes()
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeZon")
        Dim strReporte As String = ""
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeZon VALUES ('001', 'NORTE', NULL, NULL, '1', NULL), ('002', 'SUR', NULL, NULL, '1', NULL), ('003', 'SURESTE', NULL, NULL, '1', NULL)")
        Using g As New Guion()
            Dim frm As frmCxc_MenuPrincipal = g.AbrirMenu()
            g.Al(Of frmCxc_ConsultaClientes)(Sub(f)
                                                 ' The zone search is opened from the zone filter of
                                                 ' the client report form.
                                                 f.mnuConZon.PerformClick()
                                                 Assert.Equal("003", f.txtZon.Text)
                                             End Sub)
            g.Al(Of frmCxc_ConsultarZonas)(Sub(c)
                                               Assert.Equal(3, Guion.Renglones(c.grdZon))
                                               ' "SUR" matches SUR and SURESTE but not NORTE,
                                               ' leaving 2 rows.
                                               c.txtNombre.Text = "SUR"
                                               Assert.Equal(2, Guion.Renglones(c.grdZon))
                                               ' The list is printed while filtered, and then 003
                                               ' is chosen by double click because of report mode.
                                               c.ImprimirToolStripButton.PerformClick()
                                               DobleClic(c.grdZon, "003")
                                           End Sub)
            g.Al(Of frmCxc_ImpReportes)(Sub(r) strReporte = r.CrystalReportViewer1.ReportSource.RenderText())
            frm.ClientesToolStripMenuItem1.PerformClick()
            g.Revisar()
        End Using
        Assert.Contains("cyrZonas", strReporte)
        Assert.Contains("003" & vbTab & "SURESTE", strReporte)
        Assert.DoesNotContain("NORTE", strReporte)
    End Sub

    ''' <summary>
    ''' Desde la cuenta de una zona: Alta de cuenta contable agrega una subcuenta (y rechaza una sin cuenta
    ''' superior), y la busqueda de cuentas de detalle la encuentra por nombre y la pone en la cuenta.
    ''' </summary>
    <Fact>
    Public Sub Cuentas_se_dan_de_alta_y_se_buscan_desde_la_zona()
        Prueba.CrearBases()
        Prueba.Vaciar("BDCnt", "CntCat")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES ('1105', 'CLIENTES'), ('1105 0001', 'NACIONALES'), ('1105 0001 0001', 'LOCALES')")
        Dim strMsg As String = "", strReporte As String = ""
        Using g As New Guion()
            g.AbrirMenu()
            g.Al(Of frmCxc_AltaZonas)(Sub(f)
                                          ' The zone key is typed before the account menus are
                                          ' used.
                                          f.txtCve.Text = "001"
                                          ' The account creation form runs first and adds 1105
                                          ' 0001 0002 (FORANEOS). Only then does the detail
                                          ' account search open, so it already lists the new
                                          ' account.
                                          f.mnuAltCtaContab.PerformClick()
                                          f.mniConCatCta.PerformClick()
                                          Assert.Equal("1105", f.txtCc1.Text)
                                          Assert.Equal("0001", f.txtCc2.Text)
                                          Assert.Equal("0002", f.txtCc3.Text)
                                          Assert.Equal("FORANEOS", f.lblSub2.Text)
                                      End Sub)
            g.Al(Of frmcxc_AltaCtaContab)(Sub(a)
                                              ' 1106 has no row in CntCat, so the save is refused
                                              ' with an error on txtCc1 instead of being written.
                                              a.txtCc1.Text = "1106" : a.txtCc2.Text = "0001" : a.txtDesc.Text = "OTROS" : a.GuardarToolStripButton.PerformClick()
                                              strMsg = a.ErrorProv.GetError(a.txtCc1)
                                              ' Nuevo is clicked between the refused entry and the
                                              ' valid one.
                                              a.NuevoToolStripButton.PerformClick()
                                              a.txtCc1.Text = "1105" : a.txtCc2.Text = "0001" : a.txtCc3.Text = "0002" : a.txtDesc.Text = "FORANEOS" : a.GuardarToolStripButton.PerformClick()
                                          End Sub)
            g.Al(Of frmCxc_CatCtaDesMay)(Sub(c)
                                             ' Only the two three-part accounts are listed; 1105
                                             ' and 1105 0001 are not.
                                             Assert.Equal(2, Guion.Renglones(c.grdCta))
                                             c.txtNombre.Text = "FORA"
                                             Assert.Equal(1, Guion.Renglones(c.grdCta))
                                             c.ImprimirToolStripButton.PerformClick()
                                             Guion.Escoger(c.grdCta, c.InsertarToolStripButton)
                                         End Sub)
            g.Al(Of frmCxc_ImpReportes)(Sub(r) strReporte = r.CrystalReportViewer1.ReportSource.RenderText())
            ' Guion.Abrir opens the zone form directly rather than through the menu.
            Guion.Abrir(Of frmCxc_AltaZonas)()
            g.Revisar()
        End Using
        Assert.Equal("No existe la cuenta superior 1106", strMsg)
        Assert.Contains("cyrCuentas3", strReporte)
        ' Each report row carries the full account, its name and the names of its two upper
        ' levels.
        Assert.Contains("1105 0001 0002" & vbTab & "FORANEOS" & vbTab & "CLIENTES" & vbTab & "NACIONALES", strReporte)
        Assert.DoesNotContain("LOCALES", strReporte)
        ' Guion.Filas joins columns with "|" and rows with ";". The table must end with exactly
        ' the new account and contain no 1106.
        Assert.Equal("1105|CLIENTES;1105 0001|NACIONALES;1105 0001 0001|LOCALES;1105 0001 0002|FORANEOS", Guion.Filas("BDCnt", "SELECT * FROM CntCat ORDER BY 1"))
    End Sub

    ''' <summary>Los centros de costo desde el menu de la clave (el otro lugar que lee la busqueda).</summary>
    <Fact>
    Public Sub Centros_de_costo_se_buscan_desde_el_menu_de_la_clave()
        Prueba.CrearBases()
        Prueba.Vaciar("BDCnt", "CntCec")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntCec VALUES ('001', 'VENTAS'), ('002', 'COBRANZA'), ('003', 'VENTAS FORANEAS')")
        Dim strReporte As String = ""
        Using g As New Guion()
            g.AbrirMenu()
            g.Al(Of frmCxc_AltaCenCosto)(Sub(f)
                                             ' The chosen cost center fills both the key field
                                             ' (txtCc) and the description field (txtDesc).
                                             f.cmnuConCatCen.PerformClick()
                                             Assert.Equal("003", f.txtCc.Text)
                                             Assert.Equal("VENTAS FORANEAS", f.txtDesc.Text)
                                         End Sub)
            g.Al(Of frmCxc_ConsultaCec)(Sub(c)
                                            Assert.Equal(3, Guion.Renglones(c.grdCec))
                                            ' "FORANEAS" matches only VENTAS FORANEAS, leaving a
                                            ' single row to print and choose.
                                            c.txtNombre.Text = "FORANEAS"
                                            Assert.Equal(1, Guion.Renglones(c.grdCec))
                                            c.ImprimirToolStripButton.PerformClick()
                                            Guion.Escoger(c.grdCec, c.InsertarToolStripButton)
                                        End Sub)
            g.Al(Of frmCxc_ImpReportes)(Sub(r) strReporte = r.CrystalReportViewer1.ReportSource.RenderText())
            Guion.Abrir(Of frmCxc_AltaCenCosto)()
            g.Revisar()
        End Using
        Assert.Contains("cyrCec", strReporte)
        Assert.Contains("003" & vbTab & "VENTAS FORANEAS", strReporte)
        ' COBRANZA was filtered out, so it must not be in the printout.
        Assert.DoesNotContain("COBRANZA", strReporte)
    End Sub
End Class
