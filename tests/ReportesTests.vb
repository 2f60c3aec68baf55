Imports System.IO
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Los trabajos del menu Reportes (y las impresiones de catalogos de las ventanas de consulta): cada uno
''' se abre como lo abre el programa, filtra, calcula e imprime por frmCxc_ImpReportes; el visor muestra
''' los renglones que la forma le paso y su impresion los escribe en el archivo del sustituto de Crystal.
''' Datos de prueba (Preparar): el cliente 00001 tiene A1 por 1,000.00 (vencido hace 40 dias, 400.00
''' pagados) y A2 por 500.00 (vencido hace 10 dias): saldo 1,100.00; el 00002 tiene B1 por 800.00 por
''' vencer; el 00003 no tiene movimientos.
''' </summary>
Public Class ReportesTests
    Implements IDisposable
    ''' <summary>
    ''' The last report viewer the Vigia handed over. Abrir clears it first, so a test can tell
    ''' whether its action opened a viewer at all.
    ''' </summary>
    Private mVisor As frmCxc_ImpReportes
    ''' <summary>
    ''' Every form the test opened, collected so Dispose can free it. This covers the report form,
    ''' the viewers and the invoice pickers.
    ''' </summary>
    Private ReadOnly mFormas As New List(Of Form)

    ''' <summary>Libera las formas que abrio la prueba (la del reporte y sus visores).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are disposed only here, after the test's own asserts have read the viewer's grid
        ' and header.
        For Each f In mFormas
            f.Dispose()
        Next
    End Sub

#Region "Ayudas"
    ''' <summary>
    ''' Abre la forma con abrir (el menu o el ShowDialog del que la llama) y, ya abierta, le aplica accion
    ''' (llenar filtros, apretar sus botones); al aparecer el visor lo guarda y lo cierra; al terminar la
    ''' accion cierra la forma.
    ''' </summary>
    Private Sub Abrir(ByVal v As Vigia, ByVal abrir As Action, ByVal accion As Action(Of Form))
        ' Clears the previous viewer so later asserts never read one left over from an earlier
        ' Abrir call.
        mVisor = Nothing
        Dim forma As Form = Nothing
        ' An exception thrown inside the action would surface in the modal message loop, so it is
        ' kept here and rethrown after abrir returns.
        Dim exAccion As Exception = Nothing
        ' The Vigia calls this on its timer tick for each modal form it has not yet recorded.
        ' Returning True records the form; returning False means the form is offered again on the
        ' next tick.
        v.Manejador = Function(f)
                          ' A viewer can appear on top of the report form while the action is
                          ' still running. It is kept and closed so the print click that opened it
                          ' can return.
                          If TypeOf f Is frmCxc_ImpReportes Then
                              mVisor = DirectCast(f, frmCxc_ImpReportes)
                              mFormas.Add(f)
                              ' Close is posted with BeginInvoke rather than called directly, so
                              ' it runs after the tick handler returns, inside the viewer's own
                              ' modal loop.
                              f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                              Return True
                          End If
                          ' Only the first non-viewer modal is the report form. Any later modal is
                          ' left alone and not recorded, so a handler installed later in the
                          ' action can still receive it.
                          If forma IsNot Nothing Then Return False
                          forma = f
                          mFormas.Add(f)
                          ' The action is posted rather than run inside the tick. It then executes
                          ' once the form's ShowDialog loop is pumping messages, and the nested
                          ' dialogs it opens get their own loops.
                          f.BeginInvoke(New MethodInvoker(Sub()
                                                              Try
                                                                  accion(f)
                                                              Catch ex As Exception
                                                                  exAccion = ex
                                                              End Try
                                                              ' Closing the form after the action, even when the
                                                              ' action failed, ends its modal loop so abrir() can
                                                              ' return.
                                                              f.Close()
                                                          End Sub))
                          Return True
                      End Function
        ' This blocks until the form closes. If no modal ever appeared, the call returns without
        ' forma being set, and the next assert fails.
        abrir()
        Assert.NotNull(forma)
        ' The exception is wrapped so the failure keeps the original message and carries the
        ' original exception, with its stack, as the inner exception.
        If exAccion IsNot Nothing Then Throw New Exception(exAccion.Message, exAccion)
    End Sub

    Private Sub Abrir(ByVal v As Vigia, ByVal item As ToolStripMenuItem, ByVal accion As Action(Of Form))
        ' Clicking the menu item is the abrir step, so the form opens exactly as it does from the
        ' main menu.
        Abrir(v, AddressOf item.PerformClick, accion)
    End Sub

    ''' <summary>La pagina del visor que se mostro (nombre, parametros y renglones).</summary>
    Private Function Pagina() As PageView
        ' Fails early with a clear assert when no viewer was captured, instead of a null reference
        ' further on.
        Assert.NotNull(mVisor)
        ' The page is looked up among the viewer control's children by type. Nothing is returned
        ' when no PageView child exists.
        For Each c As Control In mVisor.CrystalReportViewer1.Controls
            If TypeOf c Is PageView Then Return DirectCast(c, PageView)
        Next
        Return Nothing
    End Function

    ''' <summary>Los renglones del visor, cada uno con sus valores unidos por "|".</summary>
    Private Function Renglones() As List(Of String)
        Dim lst As New List(Of String)
        ' Each grid row becomes one string of its cell values in column order, joined by "|". For
        ' example, the cities report gives "001|HERMOSILLO|SONORA|MEXICO".
        For Each r As DataGridViewRow In Pagina().Grid.Rows
            Dim val As New List(Of String)
            For Each c As DataGridViewCell In r.Cells
                val.Add(CStr(c.Value))
            Next
            lst.Add(String.Join("|", val))
        Next
        Return lst
    End Function

    ''' <summary>El renglon del visor cuya columna strCol vale strValor, por nombre de columna.</summary>
    Private Function Fila(ByVal strCol As String, ByVal strValor As String) As Dictionary(Of String, String)
        Dim grd = Pagina().Grid
        For Each r As DataGridViewRow In grd.Rows
            ' Cells are addressed by column name, so a report whose grid lacks strCol fails here
            ' rather than returning a wrong row. Only the first matching row is returned.
            If CStr(r.Cells(strCol).Value) = strValor Then
                Dim dic As New Dictionary(Of String, String)
                For Each c As DataGridViewColumn In grd.Columns
                    dic(c.Name) = CStr(r.Cells(c.Index).Value)
                Next
                Return dic
            End If
        Next
        ' The message lists every row of the viewer, so a failing assert shows what the report
        ' actually contained.
        Throw New Exception("sin renglon " & strCol & " = " & strValor & ": " & String.Join(" / ", Renglones()))
    End Function

    Private Function Importe(ByVal dic As Dictionary(Of String, String), ByVal strCol As String) As Decimal
        ' Values are parsed with the invariant culture, so the viewer must show amounts with "."
        ' as the decimal point, such as "1000.00".
        Return Decimal.Parse(dic(strCol), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>El nombre del reporte que se mostro (primer renglon del encabezado del visor).</summary>
    Private Function Nombre() As String
        ' The header may use CR, LF or both between lines. Splitting on both and dropping empty
        ' entries leaves the report name as the first piece.
        Return Pagina().HeaderText.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)(0)
    End Function

    Private Function BotonImprimir(ByVal f As Form) As ToolStripItem
        ' Each consulting window exposes its own print button, so the form is matched by type.
        If TypeOf f Is frmCxc_ConsultarIvas Then Return DirectCast(f, frmCxc_ConsultarIvas).ImprimirToolStripButton
        If TypeOf f Is frmCxc_ConsultarAgentes Then Return DirectCast(f, frmCxc_ConsultarAgentes).ImprimirToolStripButton
        If TypeOf f Is frmCxc_ConsultarBancos Then Return DirectCast(f, frmCxc_ConsultarBancos).ImprimirToolStripButton
        If TypeOf f Is frmCxc_ConsultarBcoSat Then Return DirectCast(f, frmCxc_ConsultarBcoSat).ImprimirToolStripButton
        ' Any form that is none of the types above is cast to the tipo de poliza window. Passing
        ' some other form type throws an invalid cast exception.
        Return DirectCast(f, frmCxc_ConsultarTipPol).ImprimirToolStripButton
    End Function

    Private Function Impreso(ByVal strReporte As String) As String
        ' The printed text is read from the folder in the CXC_REPORTES environment variable, in a
        ' file named after the report plus ".txt". For example, cyrCiudades gives cyrCiudades.txt.
        Return File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("CXC_REPORTES"), strReporte & ".txt"))
    End Function

    Private Sub Click(ByVal b As ToolStripItem)
        ' PerformClick runs the button's handler at once. Prueba.Eventos then pumps pending
        ' messages so posted work, such as a viewer being closed, finishes before the next step.
        b.PerformClick()
        Prueba.Eventos()
    End Sub

    ''' <summary>Espera (procesando eventos) a que termine el calculo en segundo plano de la forma.</summary>
    Private Sub Esperar(ByVal bw As ComponentModel.BackgroundWorker)
        ' Calling DoEvents while the worker is busy lets its completion event run on the UI
        ' thread. A plain wait would block that thread and never end.
        Do While bw.IsBusy
            Application.DoEvents()
        Loop
        Prueba.Eventos()
    End Sub

    Private Sub Cliente(ByVal strCve As String, ByVal strNom As String, ByVal strGpo As String, ByVal strSel As String, ByVal strZon As String, ByVal strEma As String)
        ' Sel is padded with "0" to 100 characters, giving one "0"/"1" flag per position. Only
        ' client 00001 gets a "1", in the second position, which is why it alone passes the
        ' seleccion filter. Every client gets 30 days and a 5,000 credit limit.
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Dom, OpeCli_Col, OpeCli_Ciu, OpeCli_Cp, OpeCli_Ema, OpeCli_Gpo, OpeCli_Sel, OpeCli_Zon, OpeCli_Dia, OpeCli_Cre, OpeCli_NomCom) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12)",
                        strCve, strNom, "CALLE 1", "CENTRO", "001", "83000", strEma, strGpo, strSel.PadRight(100, "0"c), strZon, 30, 5000D, strNom)
    End Sub

    Private Sub Documento(ByVal strDoc As String, ByVal strCli As String, ByVal strNom As String, ByVal decImp As Decimal, ByVal datFec As Date, ByVal datVen As Date)
        ' The key is the document plus "01", because each document has a single part "01". The
        ' reference starts at 0, which the reference test relies on for A2.
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcDoc (CxcDoc_Cve, CxcDoc_Doc, CxcDoc_Num, CxcDoc_Cli, CxcDoc_Nom, CxcDoc_Imp, CxcDoc_Lim, CxcDoc_Fec, CxcDoc_Ven, CxcDoc_Tca, CxcDoc_Tip, CxcDoc_Pol, CxcDoc_Erp, CxcDoc_Ref) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)",
                        strDoc & "01", strDoc, "01", strCli, strNom, decImp, 0D, datFec, datVen, 1D, "FAC", "", "", 0)
        ' Each document also gets its invoice charge in CxcCdx (natural "0", the amount as a
        ' debit, nothing as a credit). Reports that read movements therefore see the document as a
        ' charge.
        Movimiento(strDoc, strCli, strNom, "0", decImp, 0D, datFec, datVen, "FAC", "FACTURA " & strDoc)
    End Sub

    Private Sub Movimiento(ByVal strDoc As String, ByVal strCli As String, ByVal strNom As String, ByVal strNat As String, ByVal decDeb As Decimal, ByVal decHab As Decimal, ByVal datFec As Date, ByVal datVen As Date, ByVal strTip As String, ByVal strDes As String)
        ' Movements reuse the document key, so a payment lands on the same document and part "01"
        ' as its invoice.
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nom, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Des, CxcCdx_Tca, CxcCdx_Tip, CxcCdx_Pol, CxcCdx_Ban, CxcCdx_Fol) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15)",
                        strDoc & "01", strDoc, "01", strCli, strNom, strNat, decDeb, decHab, datFec, datVen, strDes, 1D, strTip, "", "01", 0)
    End Sub

    ''' <summary>Abre el menu y deja los clientes, catalogos, documentos y movimientos de prueba.</summary>
    Private Function Preparar(ByVal v As Vigia) As frmCxc_MenuPrincipal
        ' CrearBases restores CxcPrm to its starting row first, so the updates below start from
        ' the same state in every test.
        Prueba.CrearBases()
        ' The estado de cuenta test reads its printed output under EdoCta000, which ends in this
        ' same "000".
        Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0, CxcPrm_ForEdoCta = @p1", New String("0"c, 100), "000")
        ' The menu is opened before the tables are emptied and filled. Everything a report later
        ' reads is therefore inserted after the menu exists.
        Dim frm = Menu.AbrirMenu(v)
        ' The catalog and document tables are emptied so each test sees exactly the rows inserted
        ' below, whatever earlier tests left.
        Prueba.Vaciar("BDOpe", "OpeCli", "OpeCiu", "OpeGpo", "OpeSel", "OpeZon")
        Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx", "CxcTip", "CxcDox")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCiu VALUES (@p0, @p1, @p2, @p3)", "001", "HERMOSILLO", "SONORA", "MEXICO")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo (OpeGpo_Clave, OpeGpo_Desc) VALUES (@p0, @p1)", "001", "MAYOREO")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo (OpeGpo_Clave, OpeGpo_Desc) VALUES (@p0, @p1)", "002", "MENUDEO")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeSel VALUES (@p0, @p1)", "002", "PREFERENTES")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeZon (OpeZon_Cve, OpeZon_Des, OpeZon_Ema) VALUES (@p0, @p1, @p2)", "003", "NORTE", "")
        Cliente("00001", "CLIENTE UNO", "001", "01", "003", "uno@cliente.prueba")
        Cliente("00002", "CLIENTE DOS", "002", "00", "003", "dos@cliente.prueba")
        ' Client 00003 has group 001 but zone 004 and no flags set, so it fails the zona and
        ' seleccion filters. It also has no documents.
        Cliente("00003", "CLIENTE TRES", "001", "00", "004", "")
        ' FAC has natural "0" in group 001 and PAG has natural "1" in group 002. The tipo de
        ' movimiento test expects the "1" natural to read as Abono, with group 002's name MENUDEO.
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat, CxcTip_Gpo) VALUES (@p0, @p1, @p2, @p3)", "FAC", "FACTURA", "0", "001")
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat, CxcTip_Gpo) VALUES (@p0, @p1, @p2, @p3)", "PAG", "PAGO", "1", "002")
        ' All dates are relative to today, so the days past due stay the same whatever day the
        ' tests run.
        Dim hoy As Date = Today
        ' A1 fell due 40 days ago and A2 10 days ago, which places them in different age buckets.
        ' B1 falls due in 25 days.
        Documento("A1", "00001", "CLIENTE UNO", 1000D, hoy.AddDays(-70), hoy.AddDays(-40))
        Documento("A2", "00001", "CLIENTE UNO", 500D, hoy.AddDays(-20), hoy.AddDays(-10))
        Documento("B1", "00002", "CLIENTE DOS", 800D, hoy.AddDays(-5), hoy.AddDays(25))
        ' The single 400.00 payment on A1, dated 30 days ago, leaves A1 at 600.00. Client 00001
        ' then owes 1,000 + 500 − 400 = 1,100.
        Movimiento("A1", "00001", "CLIENTE UNO", "1", 0D, 400D, hoy.AddDays(-30), hoy.AddDays(-30), "PAG", "PAGO A1")
        Return frm
    End Function
#End Region

    ''' <summary>
    ''' Reportes > Catalogos > Ciudades: el visor muestra las ciudades de la base y su Imprimir las escribe
    ''' en el archivo del reporte.
    ''' </summary>
    <Fact>
    Public Sub Catalogo_de_ciudades_se_ve_en_el_visor_y_se_imprime()
        ' This test does not use Preparar, so it resets the bases itself and inserts only the two
        ' cities it checks.
        Prueba.CrearBases()
        Using v As New Vigia()
            Dim frm = Menu.AbrirMenu(v)
            Prueba.Vaciar("BDOpe", "OpeCiu")
            Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCiu VALUES (@p0, @p1, @p2, @p3)", "001", "HERMOSILLO", "SONORA", "MEXICO")
            Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCiu VALUES (@p0, @p1, @p2, @p3)", "002", "GUAYMAS", "SONORA", "MEXICO")
            Abrir(v, frm.CiudadesToolStripMenuItem1, Sub(f) Click(DirectCast(f, frmCxc_ConsultaCiudades).ImprimirToolStripButton))
            Assert.Contains("NombreEmpresa = " & Prueba.Empresa, Pagina().HeaderText)
            Dim lst = Renglones()
            Assert.Equal(2, lst.Count)
            Assert.Contains("001|HERMOSILLO|SONORA|MEXICO", lst)
            ' Printing from the viewer writes the report file that Impreso reads next. In that
            ' file, columns are separated by tabs.
            mVisor.CrystalReportViewer1.PrintReport()
            Dim strTexto = Impreso("cyrCiudades")
            Assert.Contains("002" & vbTab & "GUAYMAS" & vbTab & "SONORA", strTexto)
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reportes > Catalogos > Clientes con los filtros de grupo, seleccion y zona: se imprime solo el
    ''' cliente que cumple los tres, con el titulo que los nombra.
    ''' </summary>
    <Fact>
    Public Sub Catalogo_de_clientes_filtra_por_grupo_seleccion_y_zona()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Abrir(v, frm.ClientesToolStripMenuItem1, Sub(f)
                                                         Dim c = DirectCast(f, frmCxc_ConsultaClientes)
                                                         ' Only 00001 has group 001, flag 2 set and zone 003.
                                                         ' 00002 fails the group and flag, and 00003 fails
                                                         ' the zone and flag.
                                                         c.txtGpo.Text = "001"
                                                         c.txtSel.Text = "002"
                                                         c.txtZon.Text = "003"
                                                         Click(c.ImprimirToolStripButton)
                                                     End Sub)
            Assert.Equal("cyrClientes", Nombre())
            Assert.Contains("Titulo = G:001 MAYOREO  -  S:002 PREFERENTES  -  Z:003 NORTE", Pagina().HeaderText)
            Assert.Equal(1, Renglones().Count)
            Assert.Equal("CLIENTE UNO", Fila("aCve", "00001")("aNom"))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>Reportes > Catalogos > Tipos de movimiento: con naturaleza Abono solo sale el pago, con su grupo.</summary>
    <Fact>
    Public Sub Catalogo_de_tipos_de_movimiento_filtra_por_naturaleza()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Abrir(v, frm.TiposDeMovimiento2ToolStripMenuItem1, Sub(f)
                                                                   Dim c = DirectCast(f, frmCxc_ConsultarTipos)
                                                                   ' Index 1 is the second natural. Only PAG has
                                                                   ' natural "1", so it is the only row printed.
                                                                   c.cmbNat.SelectedIndex = 1
                                                                   Click(c.ImprimirToolStripButton)
                                                               End Sub)
            Assert.Equal(1, Renglones().Count)
            Dim dic = Fila("aTip", "PAG")
            Assert.Equal("Abono", dic("aDna"))
            Assert.Equal("MENUDEO", dic("aDgp"))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reportes > Documentos: Calcular y el reporte por cliente de un cliente; cada documento lleva su
    ''' importe, lo pagado y el saldo (importe - pagos). Un nombre que no existe deja los totales en cero.
    ''' </summary>
    <Fact>
    Public Sub Documentos_calcula_e_imprime_saldos_por_cliente()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Dim strTotales As String = ""
            Abrir(v, frm.DocumentosToolStripMenuItem1, Sub(f)
                                                           Dim c = DirectCast(f, frmCxc_ConsultarDocs)
                                                           ' New clears the form's filters before Calcular. The
                                                           ' calculation runs on Bw1 and must finish before the
                                                           ' filters are used.
                                                           Click(c.NuevoToolStripButton)
                                                           Click(c.CalcularToolStripButton1)
                                                           Esperar(c.Bw1)
                                                           c.txtCli.Text = "00001"
                                                           ' Report index 1 is the per-client report. The
                                                           ' asserts expect it to be cyrDocs3 with the
                                                           ' per-client subtotal filter.
                                                           c.cmbRep.SelectedIndex = 1
                                                           Click(c.ImprimirToolStripButton)
                                                           ' The totals are read after a name that matches
                                                           ' nothing. They should drop to zero documents and
                                                           ' 0.00 in charges and balance.
                                                           c.txtNombre.Text = "NO EXISTE"
                                                           strTotales = c.lblDocs.Text & " " & c.lblCar.Text & " " & c.lblSal.Text
                                                       End Sub)
            Assert.Equal("0 0.00 0.00", strTotales)
            Assert.Equal("cyrDocs3", Nombre())
            Assert.Contains("Filtros = Subtotal por cliente", Pagina().HeaderText)
            ' Only A1 and A2 belong to 00001. A1's balance is 1,000 − 400 = 600 and A2's is its
            ' full 500.
            Assert.Equal(2, Renglones().Count)
            Dim a1 = Fila("aDoc", "A1")
            Assert.Equal(1000D, Importe(a1, "aImp"))
            Assert.Equal(400D, Importe(a1, "aAbo"))
            Assert.Equal(600D, Importe(a1, "aSal"))
            Assert.Equal(500D, Importe(Fila("aDoc", "A2"), "aSal"))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reportes > Movimientos: los cargos y abonos de un cliente, por cliente. Un nombre que no existe deja los
    ''' totales en cero.
    ''' </summary>
    <Fact>
    Public Sub Movimientos_imprime_los_cargos_y_abonos_de_un_cliente()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Dim strTotales As String = ""
            Abrir(v, frm.Movimientos3ToolStripMenuItem, Sub(f)
                                                            Dim c = DirectCast(f, frmCxc_ConsultarCdx)
                                                            c.txtCli.Text = "00001"
                                                            c.cmbRep.SelectedIndex = 1
                                                            Click(c.ImprimirToolStripButton)
                                                            c.txtNombre.Text = "NO EXISTE"
                                                            strTotales = c.lblMov.Text & " " & c.lblCar.Text & " " & c.lblSal.Text
                                                        End Sub)
            Assert.Equal("0 0.00 0.00", strTotales)
            Assert.Equal("cyrCdx1", Nombre())
            Dim lst = Renglones()
            ' The three rows are the A1 and A2 invoice charges and the A1 payment. Debits total
            ' 1,000 + 500 = 1,500, and credits total the 400 payment.
            Assert.Equal(3, lst.Count)
            Dim decDeb As Decimal, decHab As Decimal
            For Each r As DataGridViewRow In Pagina().Grid.Rows
                Assert.Equal("00001", CStr(r.Cells("aCli").Value))
                decDeb += Decimal.Parse(CStr(r.Cells("aDeb").Value), Globalization.CultureInfo.InvariantCulture)
                decHab += Decimal.Parse(CStr(r.Cells("aHab").Value), Globalization.CultureInfo.InvariantCulture)
            Next
            Assert.Equal(1500D, decDeb)
            Assert.Equal(400D, decHab)
            ' Hasta el dia anterior a A2: A2 no sale.
            Abrir(v, frm.Movimientos3ToolStripMenuItem, Sub(f)
                                                            Dim c = DirectCast(f, frmCxc_ConsultarCdx)
                                                            c.txtCli.Text = "00001"
                                                            c.cmbRep.SelectedIndex = 1
                                                            ' The end date is 21 days ago. A2, dated 20 days
                                                            ' ago, drops out, while A1 (70 days ago) and its
                                                            ' payment (30 days ago) remain.
                                                            c.dtpFechaFin.Value = Today.AddDays(-21)
                                                            Click(c.ImprimirToolStripButton)
                                                        End Sub)
            Assert.Equal(2, Renglones().Count)
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reportes > Saldo de clientes: con el grupo 001 (y "solo con saldo", que la forma trae marcado) sale
    ''' su cliente con cargos, abonos y saldo; con un nombre que no existe no se imprime nada y la forma lo dice.
    ''' </summary>
    <Fact>
    Public Sub Saldo_de_clientes_por_grupo_y_filtro_sin_clientes()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Dim lst As List(Of String) = Nothing
            Dim dic As Dictionary(Of String, String) = Nothing
            Dim visor2 As frmCxc_ImpReportes = Nothing
            Abrir(v, frm.SaldoDeClientesToolStripMenuItem, Sub(f)
                                                               Dim c = DirectCast(f, frmCxc_ConsultarSaldos)
                                                               Click(c.ImprimirToolStripButton)
                                                               ' The first print has no filters. 57.89 matches
                                                               ' 00001's 1,100 of the 1,900 total balance (1,100 ÷
                                                               ' 1,900 ≈ 0.5789).
                                                               Assert.Equal(57.89D, Importe(Fila("aCli", "00001"), "aPor"))
                                                               c.txtGpo.Text = "001"
                                                               Click(c.ImprimirToolStripButton)
                                                               lst = Renglones()
                                                               dic = Fila("aCli", "00001")
                                                               ' mVisor is cleared so the next print can be
                                                               ' checked: if no viewer opens, visor2 stays Nothing.
                                                               mVisor = Nothing
                                                               c.txtNombre.Text = "NADIE"
                                                               Click(c.ImprimirToolStripButton)
                                                               visor2 = mVisor
                                                               c.txtNombre.Text = ""
                                                               ' With a start date 25 days ago, the opening balance
                                                               ' counts only earlier movements. That is A1's 1,000
                                                               ' less the 400 payment = 600; A2 (20 days ago) falls
                                                               ' inside the period.
                                                               c.dtpFechaIni.Value = Today.AddDays(-25)
                                                               Click(c.CalcularToolStripButton1)
                                                               Click(c.ImprimirToolStripButton)
                                                               Assert.Equal(600D, Importe(Fila("aCli", "00001"), "aIni"))
                                                           End Sub)
            Assert.Equal(1, lst.Count)
            Assert.Equal(1500D, Importe(dic, "aCar"))
            Assert.Equal(400D, Importe(dic, "aAbo"))
            Assert.Equal(1100D, Importe(dic, "aSal"))
            Assert.Null(visor2)
            ' The Vigia closed the message box and kept its text, which is how the test sees that
            ' the form reported no matching clients.
            Assert.Contains("No hay clientes que cumplan con los filtros.", v.Todo())
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reportes > Antiguedad de saldos: Calcular reparte el saldo vencido por dias desde el vencimiento
    ''' (1-30, 31-60) y deja por vencer lo que aun no vence.
    ''' </summary>
    <Fact>
    Public Sub Antiguedad_de_saldos_reparte_por_dias_de_vencido()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Abrir(v, frm.AntiguedadDeSaldosToolStripMenuItem, Sub(f)
                                                                  Dim c = DirectCast(f, frmCxc_ConsultarAntiguedad)
                                                                  Click(c.CalcularToolStripButton1)
                                                                  Esperar(c.Bw1)
                                                                  Click(c.ImprimirToolStripButton)
                                                              End Sub)
            Assert.Equal("cyrAntiguedad", Nombre())
            Dim uno = Fila("aCli", "00001")
            Assert.Equal(1100D, Importe(uno, "aSal"))
            Assert.Equal(1100D, Importe(uno, "aVen"))
            ' A2's 500 is 10 days past due, so it falls in 1-30. A1's remaining 600 is 40 days
            ' past due, so it falls in 31-60. Nothing is older, so the 61-90 and over-90 buckets
            ' sum to zero.
            Assert.Equal(500D, Importe(uno, "a30"))
            Assert.Equal(600D, Importe(uno, "a60"))
            Assert.Equal(0D, Importe(uno, "a90") + Importe(uno, "aM90"))
            Dim dos = Fila("aCli", "00002")
            Assert.Equal(800D, Importe(dos, "aSal"))
            Assert.Equal(0D, Importe(dos, "aVen"))
            ' B1 falls due in 25 days, so all of 00002's 800 is por vencer and none is overdue.
            Assert.Equal(800D, Importe(dos, "aPorVenc"))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reportes > Estados de cuenta: Calcular da el saldo de todos (cargos - abonos); el de un cliente, por
    ''' correo, se imprime con el formato EdoCta del archivo .rpt, con sus movimientos y su saldo; su PDF se
    ''' escribe en la carpeta de estados de cuenta del ano y llega un correo con el PDF adjunto al receptor
    ''' SMTP que dicen los parametros.
    ''' </summary>
    <Fact>
    Public Sub Estado_de_cuenta_de_un_cliente_se_imprime_en_pdf_y_se_envia_por_correo()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            ' The SMTP port comes from the CXC_SMTP_PUERTO environment variable, and the server is
            ' the local machine. The mail receiver listening there writes messages into the folder
            ' in CXC_CORREO.
            Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_SvrSmtp = @p0, CxcPrm_PtoSmtp = @p1, CxcPrm_SegSmtp = @p2, CxcPrm_DeEmi = @p3, CxcPrm_PswEmi = @p4, CxcPrm_AsuEmi = @p5, CxcPrm_MsgEmi = @p6, CxcPrm_Copia = @p7",
                            "127.0.0.1", Environment.GetEnvironmentVariable("CXC_SMTP_PUERTO"), "1", "cobranza@empresa.prueba", "clave", "AVISO", "Su estado de cuenta.", "")
            ' Clientes sin movimientos, tantos que Calcular recorre mas renglones de los que caben en la rejilla.
            For i As Integer = 10 To 60
                ' "000" & i gives five-character keys 00010 to 00060. These 51 clients have no
                ' movements, so the total stays 1,100 + 800 = 1,900.
                Cliente("000" & i, "CLIENTE X" & i, "002", "00", "003", "")
            Next
            Dim strSalTot As String = Nothing
            ' The expected PDF path starts from the first two characters of the current directory.
            ' It then goes to the year's folder, and the file name is the client key, today's date
            ' as yyyy-MM-dd and the client name.
            Dim strPdf = Mid(CurDir(), 1, 2) & "\SierraDocs\EstadosDeCuenta\" & Prueba.Ano & "\00001 " & Format(Today, "yyyy-MM-dd") & " CLIENTE UNO.pdf"
            ' Any earlier PDF is removed so the later File.Exists proves this run wrote it.
            If File.Exists(strPdf) Then File.Delete(strPdf)
            Dim strCorreo = Environment.GetEnvironmentVariable("CXC_CORREO")
            ' The mail folder is emptied so exactly one .eml file can be expected afterwards.
            For Each strViejo In Directory.GetFiles(strCorreo)
                File.Delete(strViejo)
            Next
            Abrir(v, frm.EstadosDeCuentaToolStripMenuItem, Sub(f)
                                                               Dim c = DirectCast(f, frmCxc_ConsultarEdosDeCta)
                                                               Click(c.CalcularToolStripButton1)
                                                               Esperar(c.Bw1)
                                                               strSalTot = c.lblSal.Text
                                                               c.txtCli.Text = "00001"
                                                               c.chkEma.Checked = True
                                                               Click(c.ImprimirToolStripButton)
                                                           End Sub)
            ' NumberStyles.Number accepts a thousands separator, so a label such as "1,900.00"
            ' parses to 1,900.
            Assert.Equal(1900D, Decimal.Parse(strSalTot, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture))
            Dim strTexto = Impreso("EdoCta000")
            Assert.Contains("NumCli = 00001", strTexto)
            Assert.Contains("Cargos = 1500.00", strTexto)
            Assert.Contains("Abonos = 400.00", strTexto)
            Assert.Contains("Saldo = 1100.00", strTexto)
            Assert.Contains("PAGO A1", strTexto)
            Assert.True(File.Exists(strPdf), strPdf & " / " & v.Todo())
            Dim vecEml = Directory.GetFiles(strCorreo, "*.eml")
            Assert.Equal(1, vecEml.Length)
            Dim strEml = File.ReadAllText(vecEml(0))
            Assert.Contains("uno@cliente.prueba", strEml)
            ' The attachment name must equal the PDF file name, compared without regard to case.
            Assert.Contains("attachment; filename=""00001 " & Format(Today, "yyyy-MM-dd") & " CLIENTE UNO.pdf""", strEml, StringComparison.OrdinalIgnoreCase)
            Assert.Contains("Fué enviado", v.Todo())
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Mantenimiento > Alta de Servidor Smtp, Emisor y Mensaje: lo capturado queda en las columnas SMTP
    ''' de CxcPrm que leen los estados de cuenta.
    ''' </summary>
    <Fact>
    Public Sub Alta_de_servidor_smtp_graba_los_parametros_de_correo()
        ' CrearBases restores CxcPrm, so the saved SMTP values come only from what this form
        ' writes.
        Prueba.CrearBases()
        Using v As New Vigia()
            Dim frm = Menu.AbrirMenu(v)
            Abrir(v, frm.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem, Sub(f)
                                                                                Dim c = DirectCast(f, frmCxc_ManEmail)
                                                                                c.txtSvr.Text = "127.0.0.1"
                                                                                c.txtPto.Text = "2525"
                                                                                c.chkSsl.Checked = False
                                                                                c.txtDe.Text = "cobranza@empresa.prueba"
                                                                                c.txtPsw.Text = "clave"
                                                                                c.txtAsu.Text = "AVISO"
                                                                                c.txtMsg.Text = "Su estado de cuenta."
                                                                                c.txtCopia.Text = "copia@empresa.prueba"
                                                                                Click(c.GuardarToolStripButton)
                                                                            End Sub)
            ' The parameters are read back from the row with key 0001. Values are trimmed because
            ' they may come back padded.
            Dim dt = Prueba.Tabla("BDCxc", "SELECT CxcPrm_SvrSmtp, CxcPrm_PtoSmtp, CxcPrm_SegSmtp, CxcPrm_DeEmi, CxcPrm_Copia FROM CxcPrm WHERE CxcPrm_Cve = @p0", "0001")
            Assert.Equal("127.0.0.1", dt.Rows(0)(0).ToString.Trim)
            Assert.Equal("2525", dt.Rows(0)(1).ToString.Trim)
            Assert.Equal("1", dt.Rows(0)(2).ToString.Trim)
            Assert.Equal("cobranza@empresa.prueba", dt.Rows(0)(3).ToString.Trim)
            Assert.Equal("copia@empresa.prueba", dt.Rows(0)(4).ToString.Trim)
            Assert.Contains("Datos grabados.", v.Todo())
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Las impresiones de catalogo de las ventanas de consulta (tasas de IVA, agentes, bancos, bancos del
    ''' SAT, tipos de poliza), abiertas como las abren sus altas: cada una imprime lo que hay en su tabla.
    ''' </summary>
    <Fact>
    Public Sub Ventanas_de_consulta_imprimen_sus_catalogos()
        Prueba.CrearBases()
        Using v As New Vigia()
            Dim frm = Menu.AbrirMenu(v)
            ' Each table gets exactly one row, so every catalog report below should show a single
            ' row holding that row's value.
            Prueba.Vaciar("BDOpe", "OpeIva", "OpeAge")
            Prueba.Vaciar("BDCnt", "ChpBan", "ChpSatBan", "CntTipPol")
            Prueba.Ejecutar("BDOpe", "INSERT INTO OpeIva VALUES (@p0, @p1, @p2)", "1", 16D, "1")
            Prueba.Ejecutar("BDOpe", "INSERT INTO OpeAge VALUES (@p0, @p1, @p2)", "0001", "AGENTE UNO", "001")
            Prueba.Ejecutar("BDCnt", "INSERT INTO ChpSatBan VALUES (@p0, @p1, @p2)", "002", "BANAMEX", "BANCO NACIONAL")
            Prueba.Ejecutar("BDCnt", "INSERT INTO ChpBan (ChpBan_Num, ChpBan_Nom, ChpBan_SatCveBan) VALUES (@p0, @p1, @p2)", "01", "BANCO UNO", "002")
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntTipPol VALUES (@p0, @p1)", "PI", "INGRESOS")
            Dim casos As New List(Of Tuple(Of Form, String, String))
            ' Each case pairs a new window with its expected report name and a cell value. The IVA
            ' rate 16 is expected with four decimals.
            casos.Add(Tuple.Create(Of Form, String, String)(New frmCxc_ConsultarIvas, "cyrIvas", "16.0000"))
            casos.Add(Tuple.Create(Of Form, String, String)(New frmCxc_ConsultarAgentes, "cyrAgentes", "AGENTE UNO"))
            casos.Add(Tuple.Create(Of Form, String, String)(New frmCxc_ConsultarBancos, "cyrBancos", "BANAMEX"))
            casos.Add(Tuple.Create(Of Form, String, String)(New frmCxc_ConsultarBcoSat, "cyrBancosSat", "BANCO NACIONAL"))
            casos.Add(Tuple.Create(Of Form, String, String)(New frmCxc_ConsultarTipPol, "cyrTipPol", "INGRESOS"))
            For Each caso In casos
                Dim forma = caso.Item1
                ' These windows are opened with ShowDialog, as their alta screens open them. Abrir
                ' then treats the dialog as the report form and records it for Dispose.
                Abrir(v, Sub() forma.ShowDialog(), Sub(f) Click(BotonImprimir(f)))
                Assert.Equal(caso.Item2, Nombre())
                Assert.Equal(1, Renglones().Count)
                ' The expected value must equal one whole cell of the single row, not just part of
                ' the row string.
                Assert.Contains(caso.Item3, Renglones()(0).Split("|"c))
            Next
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>En las facturas de la base de facturacion elige con doble clic el segundo renglon.</summary>
    Private Function ElegirFactura(ByVal f As Form) As Boolean
        ' The picker is recorded for Dispose. Returning True keeps the Vigia from offering it
        ' again on the next tick.
        Dim d = DirectCast(f, frmCxc_FacturasDetalle)
        mFormas.Add(f)
        ' The row change and double click are posted so they run inside the picker's modal loop,
        ' once it is shown.
        f.BeginInvoke(New MethodInvoker(Sub()
                                            d.grdCdx.CurrentRowIndex = 1
                                            ' OnDoubleClick is protected, so it is invoked through
                                            ' reflection on the grid. This raises the same handler
                                            ' a real double click would.
                                            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.grdCdx, {EventArgs.Empty})
                                        End Sub))
        Return True
    End Function

    ''' <summary>
    ''' Reportes > Documentos, Referencia: con el documento A1 elegido en la rejilla, "Consultar facturas"
    ''' abre las facturas de la base de facturacion; la elegida con doble clic pasa a la referencia y
    ''' Actualizar la graba en el documento.
    ''' </summary>
    <Fact>
    Public Sub Documentos_asigna_a_un_documento_la_factura_elegida_como_referencia()
        Using v As New Vigia()
            Dim frm = Preparar(v)
            Prueba.Vaciar("BDRfc", "RfcFacturas", "RfcClientes", "RfcCardex")
            ' Two dates are added to RfcCardex, ten days ago and today. Invoices 701 and 702 are
            ' dated five days ago and today; both belong to client 00001.
            Prueba.Ejecutar("BDRfc", "INSERT INTO RfcCardex VALUES (@p0)", Today.AddDays(-10))
            Prueba.Ejecutar("BDRfc", "INSERT INTO RfcCardex VALUES (@p0)", Today)
            Dim strInsert As String = "INSERT INTO RfcFacturas (RfcFacturas_Factura, RfcFacturas_Fecha, RfcFacturas_Cli, RfcFacturas_Subtotal, RfcFacturas_Iva, RfcFacturas_Propina, RfcFacturas_IepNet, RfcFacturas_Tip, RfcFacturas_Sfg, RfcFacturas_CreCon) VALUES (@p0, @p1, @p2, @p3, @p4, 0, 0, 'F', '0', '1')"
            Prueba.Ejecutar("BDRfc", strInsert, 701, Today.AddDays(-5), "00001", 100D, 16D)
            Prueba.Ejecutar("BDRfc", strInsert, 702, Today, "00001", 200D, 32D)
            Abrir(v, frm.DocumentosToolStripMenuItem1, Sub(f)
                                                           Dim c = DirectCast(f, frmCxc_ConsultarDocs)
                                                           Click(c.NuevoToolStripButton)
                                                           Click(c.CalcularToolStripButton1)
                                                           Esperar(c.Bw1)
                                                           Dim dav = DirectCast(c.grdDoc.DataSource, DataView)
                                                           ' Which row holds A1 depends on the grid's view, so
                                                           ' the DataView is scanned and A1's row is made
                                                           ' current.
                                                           For i As Integer = 0 To dav.Count - 1
                                                               If CStr(dav(i)("aDoc")).Trim = "A1" Then c.grdDoc.CurrentRowIndex = i
                                                           Next
                                                           Click(c.ReferenciaToolStripButton2)
                                                           Assert.True(c.GroupBox11.Visible)
                                                           Assert.Equal("A1", c.txtDocX.Text.Trim)
                                                           ' Abrir's handler ignores further modals once the
                                                           ' report form is set, so the invoice picker needs
                                                           ' its own handler.
                                                           v.Manejador = AddressOf ElegirFactura
                                                           Click(c.ToolStripMenuItem1)
                                                           ' The second row of the picker is expected to be
                                                           ' invoice 702, which becomes the reference text.
                                                           Assert.Equal("702", c.txtRefX.Text)
                                                           c.btnActualizar.PerformClick()
                                                       End Sub)
            ' Only A1 is changed. A2 keeps the 0 that Documento inserted.
            Assert.Equal(702, CInt(Prueba.Escalar("BDCxc", "SELECT CxcDoc_Ref FROM CxcDoc WHERE CxcDoc_Doc = @p0", "A1")))
            Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT CxcDoc_Ref FROM CxcDoc WHERE CxcDoc_Doc = @p0", "A2")))
            ' An empty message list shows that no message box appeared anywhere during the test.
            Assert.Equal("", v.Todo())
            frm.Dispose()
        End Using
    End Sub
End Class
