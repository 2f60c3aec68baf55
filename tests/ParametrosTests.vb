Imports System.IO

''' <summary>
''' Mantenimiento > Parametros (frmCxc_ManParametros), abierta desde el menu: guardar los parametros y sus
''' procesos Auditar CxC, Registrar, Auditar Fac y Transferir.
''' </summary>
Public Class ParametrosTests
    ''' <summary>
    ''' Client key for the OpeCli row written by PonerCliente. The audit and register tests expect
    ''' it in the documents they create and in the log line, and invoice 503 uses a different key,
    ''' 00009, so that it is skipped.
    ''' </summary>
    Private Const Cliente As String = "00001"
    Private Const NombreCliente As String = "CLIENTE UNO"

    ''' <summary>Abre el menu con los parametros de CxC como los dejan las bases de prueba.</summary>
    Private Function AbrirMenu(ByVal v As Vigia) As frmCxc_MenuPrincipal
        ' The test databases are created before the menu opens because opening the menu loads the
        ' CxC parameters into the module variables; the first test reopens the menu to check that
        ' load.
        Prueba.CrearBases()
        Return Menu.AbrirMenu(v)
    End Function

    ''' <summary>Abre Parametros desde su opcion del menu y corre accion sobre la forma ya mostrada.</summary>
    Private Shared Sub AbrirParametros(ByVal frm As frmCxc_MenuPrincipal, ByVal v As Vigia, ByVal accion As Action(Of frmCxc_ManParametros), Optional ByVal otras As Func(Of Form, Boolean) = Nothing)
        ' Each call replaces the Vigia handler, so any handler from an earlier AbrirParametros in
        ' the same test no longer applies. BeginInvoke queues the action on the form's message
        ' queue, so it runs after the handler has returned and the form is being shown, not inside
        ' the callback.
        v.Manejador = Function(f)
                          If TypeOf f Is frmCxc_ManParametros Then
                              Dim p As frmCxc_ManParametros = DirectCast(f, frmCxc_ManParametros)
                              f.BeginInvoke(New MethodInvoker(Sub() accion(p)))
                              Return True
                          End If
                          ' Returning True marks a window as handled. Any other window goes to
                          ' otras, and when otras is Nothing the result is False, leaving that
                          ' window to Vigia.
                          Return otras IsNot Nothing AndAlso otras(f)
                      End Function
        ' The handler must be set before this click, because the click is what opens
        ' frmCxc_ManParametros.
        frm.ParámetrosToolStripMenuItem.PerformClick()
    End Sub

    Private Shared Sub Cerrar(ByVal frm As frmCxc_MenuPrincipal)
        ' The timer is switched off before Dispose, so no tick reaches the menu while it is being
        ' torn down. The next AbrirMenu creates a fresh instance.
        frm.Timer1.Enabled = False
        frm.Dispose()
    End Sub

    ''' <summary>El cliente de la base de operacion, con 30 dias de credito.</summary>
    Private Shared Sub PonerCliente()
        ' The table is emptied first, so the insert cannot collide with a client already in the
        ' test base. OpeCli_Dia = 30 is the credit term that the audit adds to the movement date.
        Prueba.Vaciar("BDOpe", "OpeCli")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Dia, OpeCli_Cre) VALUES (@p0, @p1, 30, 5000)", Cliente, NombreCliente)
    End Sub

    ''' <summary>
    ''' Tres opciones y el tipo de cambio cambiados y guardados quedan en CxcPrm (con las opciones cambiadas en
    ''' la bitacora de seguridad), la forma los muestra al abrirla de nuevo y el arranque los lee.
    ''' </summary>
    <Fact>
    Public Sub Guardar_conserva_opciones_y_tipo_de_cambio_y_el_arranque_los_lee()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirMenu(v)
            ' The vector is reset to all zeros, so each checked option must turn its own position
            ' from 0 to 1. The security log is emptied, so the single CxcSeguridad row read below
            ' is the one this save wrote.
            Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0, CxcPrm_Tca = 1", New String("0"c, 100))
            Prueba.Vaciar("BDCxc", "CxcSeguridad")
            AbrirParametros(frm, v, Sub(p)
                                        ' According to the assertions, chkPagMul is written to
                                        ' vector position 13, chkImpRec to 11 and chkBorPol to 5.
                                        ' Mid is 1-based. Position 6 must stay 0, which shows that
                                        ' only the chosen positions change.
                                        p.chkPagMul.Checked = True
                                        p.chkImpRec.Checked = True
                                        p.chkBorPol.Checked = True
                                        ' The rate is typed as 19.5 and read back from CxcPrm as
                                        ' 19.5D. When the form reopens, the text box shows it with
                                        ' four decimals, as "19.5000".
                                        p.txtTca.Text = "19.5"
                                        p.GuardarToolStripButton.PerformClick()
                                    End Sub)
            Dim strVec As String = CStr(Prueba.Escalar("BDCxc", "SELECT CxcPrm_Vec FROM CxcPrm WHERE CxcPrm_Cve = '0001'"))
            Assert.Equal("1", Mid(strVec, 13, 1))
            Assert.Equal("1", Mid(strVec, 11, 1))
            Assert.Equal("1", Mid(strVec, 5, 1))
            Assert.Equal("0", Mid(strVec, 6, 1))
            Assert.Equal(19.5D, CDec(Prueba.Escalar("BDCxc", "SELECT CxcPrm_Tca FROM CxcPrm WHERE CxcPrm_Cve = '0001'")))
            ' Only one row can exist because the table was emptied above. The assertions expect
            ' its text to hold one token per changed option, such as BorPol1 and SiPagMul1.
            Dim strAct As String = CStr(Prueba.Escalar("BDCxc", "SELECT CxcSeguridad_Act FROM CxcSeguridad"))
            Assert.Contains("BorPol1", strAct)
            Assert.Contains("SiPagMul1", strAct)

            Dim bolPagMul, bolImpRec, bolBorPol As Boolean
            Dim strTca As String = ""
            ' The second opening only reads the controls, so their state must come from CxcPrm as
            ' loaded by the form. It then closes the form without saving.
            AbrirParametros(frm, v, Sub(p)
                                        bolPagMul = p.chkPagMul.Checked
                                        bolImpRec = p.chkImpRec.Checked
                                        bolBorPol = p.chkBorPol.Checked
                                        strTca = p.txtTca.Text
                                        p.Close()
                                    End Sub)
            Assert.True(bolPagMul And bolImpRec And bolBorPol)
            Assert.Equal("19.5000", strTca)
            Cerrar(frm)

            ' The module globals are cleared before reopening, so the assertions prove the new
            ' menu loaded them from CxcPrm and did not keep the values from the first menu.
            modVecCxc = ""
            modTca = 0
            frm = Menu.AbrirMenu(v)
            Assert.Equal("1", Mid(modVecCxc, 13, 1))
            Assert.Equal(19.5D, modTca)
            Cerrar(frm)
        End Using
    End Sub

    ''' <summary>Oprime una tecla en un campo (su KeyDown).</summary>
    Private Shared Sub Tecla(ByVal txt As TextBox, ByVal k As Keys)
        ' Reflection calls the protected Control.OnKeyDown, which raises the field's KeyDown
        ' handlers exactly as a real key press would. Enter is what makes the form validate a
        ' field and move on.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' Una subcuenta que CntCat no tiene se rechaza con el mensaje de la forma y se borra; una que tiene
    ''' subcuentas se rechaza al terminarla (solo cuentas de ultimo nivel); la de ultimo nivel muestra su nombre
    ''' y se guarda como cuenta de iva.
    ''' </summary>
    <Fact>
    Public Sub Una_cuenta_que_CntCat_no_tiene_se_rechaza_y_la_de_ultimo_nivel_se_guarda()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirMenu(v)
            ' The IVA account is cleared, so the stored value can only come from this save.
            Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_CtaIva = NULL, CxcPrm_NomCtaIva = NULL")
            ' Any 1105 accounts are removed and a three-level chain is built: 1105 → 1105 0001 →
            ' 1105 0001 0001. Only the last one has no subaccounts.
            Prueba.Ejecutar("BDCnt", "DELETE FROM CntCat WHERE LEFT(CntCat_Clave, 4) = @p0", "1105")
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES (@p0, @p1)", "1105", "DEUDORES")
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES (@p0, @p1)", "1105 0001", "IMPUESTOS")
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES (@p0, @p1)", "1105 0001 0001", "IVA POR COBRAR")
            Dim strRechazada As String = Nothing
            AbrirParametros(frm, v, Sub(p)
                                        ' 1105 0002 is not in CntCat, so the form shows its
                                        ' message and empties txtCc2, which is why strRechazada is
                                        ' "". 1105 0001 exists but has a subaccount, so finishing
                                        ' it with Enter gives the second message. Adding 0001 at
                                        ' the third level reaches the last-level account.
                                        p.txtCc1.Text = "1105"
                                        p.txtCc2.Text = "0002"
                                        strRechazada = p.txtCc2.Text
                                        p.txtCc2.Text = "0001"
                                        Tecla(p.txtCc3, Keys.Enter)
                                        p.txtCc3.Text = "0001"
                                        Tecla(p.txtCc4, Keys.Enter)
                                        p.GuardarToolStripButton.PerformClick()
                                    End Sub)
            Assert.Equal("", strRechazada)
            ' Exactly two messages are expected, one for each rejected account. The saved key
            ' joins the three levels with spaces, "1105 0001 0001", together with its catalogue
            ' name.
            Assert.Equal(2, v.Mensajes.Count)
            Assert.StartsWith("No existe la cuenta contable 1105 0002", v.Mensajes(0))
            Assert.Contains("tiene subcuentas", v.Mensajes(1))
            Dim dt As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcPrm_CtaIva, CxcPrm_NomCtaIva FROM CxcPrm WHERE CxcPrm_Cve = '0001'")
            Assert.Equal("1105 0001 0001", CStr(dt.Rows(0)(0)).Trim)
            Assert.Equal("IVA POR COBRAR", CStr(dt.Rows(0)(1)).Trim)
            Cerrar(frm)
        End Using
    End Sub

    ''' <summary>
    ''' Auditar CxC: un cargo sin documento recibe su documento (con el nombre y los dias del cliente de
    ''' OpeCli), el nombre que era la clave del cliente se llena y la bitacora Bitacora_Cxc.log lo anota.
    ''' </summary>
    <Fact>
    Public Sub Auditar_CxC_crea_el_documento_que_falta_y_escribe_la_bitacora()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirMenu(v)
            ' The client is set after the menu opens, because AbrirMenu recreates the databases.
            ' The movement stores the client key in CxcCdx_Nom (@p2 twice), which is the name the
            ' audit must replace. Its key is the document "00000123" followed by "01".
            PonerCliente()
            Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx")
            Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nom, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Des, CxcCdx_Tca, CxcCdx_Tip) " &
                            "VALUES (@p0, @p1, '01', @p2, @p2, '0', 116, 0, @p3, @p3, 'VENTA', 1, '001')", "0000012301", "00000123", Cliente, New Date(2026, 3, 10))
            ' Mid(CurDir(), 1, 2) keeps the drive prefix of the working folder. The old log is
            ' deleted, so the text read afterwards comes only from this audit.
            Dim strLog As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Bitacoras\Bitacora_Cxc.log"
            If File.Exists(strLog) Then File.Delete(strLog)
            AbrirParametros(frm, v, Sub(p)
                                        p.AuditarCxcToolStripButton1.PerformClick()
                                        p.Close()
                                    End Sub)
            Dim dt As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcDoc_Cve, CxcDoc_Cli, CxcDoc_Nom, CxcDoc_Imp, CxcDoc_Ven, CxcDoc_Erp FROM CxcDoc WHERE CxcDoc_Doc = '00000123'")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("0000012301", CStr(dt.Rows(0)("CxcDoc_Cve")).Trim)
            Assert.Equal(NombreCliente, CStr(dt.Rows(0)("CxcDoc_Nom")).Trim)
            Assert.Equal(116D, CDec(dt.Rows(0)("CxcDoc_Imp")))
            ' The due date is the movement date plus the client's days: 2026-03-10 + 30 =
            ' 2026-04-09. The created document is tagged PDV.
            Assert.Equal(New Date(2026, 4, 9), CDate(dt.Rows(0)("CxcDoc_Ven")))
            Assert.Equal("PDV", CStr(dt.Rows(0)("CxcDoc_Erp")).Trim)
            Assert.Equal(NombreCliente, CStr(Prueba.Escalar("BDCxc", "SELECT CxcCdx_Nom FROM CxcCdx")).Trim)
            Dim strTexto As String = File.ReadAllText(strLog)
            Assert.Contains("MOVIMIENTOS SIN DOCUMENTO", strTexto)
            ' The log line carries the document number, two spaces and then the client key.
            Assert.Contains("00000123  " & Cliente, strTexto)
            Cerrar(frm)
        End Using
    End Sub

    ''' <summary>
    ''' Registrar: dos facturas de credito de la base de facturacion que CxC no tiene quedan como documentos y
    ''' cargos; la de un cliente que no existe en operacion no se registra.
    ''' </summary>
    <Fact>
    Public Sub Registrar_crea_documento_y_cargo_de_cada_factura_de_credito()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirMenu(v)
            PonerCliente()
            Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx")
            Prueba.Vaciar("BDRfc", "RfcFacturas")
            ' All invoices share type 'F', credit flag '1', location '1', FeAnoApr '012' and a
            ' rate of 1. The parameters supply the invoice number, date, client, subtotal, IVA and
            ' note folio.
            Dim strInsert As String = "INSERT INTO RfcFacturas (RfcFacturas_Factura, RfcFacturas_Fecha, RfcFacturas_Cli, RfcFacturas_Subtotal, RfcFacturas_Iva, RfcFacturas_FolioNota, RfcFacturas_Tip, RfcFacturas_CreCon, RfcFacturas_LocPdv, RfcFacturas_FeAnoApr, RfcFacturas_Tca) " &
                                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'F', '1', '1', '012', 1)"
            Prueba.Ejecutar("BDRfc", strInsert, 501, New Date(2026, 3, 10), Cliente, 100D, 16D, 4521)
            Prueba.Ejecutar("BDRfc", strInsert, 502, New Date(2026, 3, 11), Cliente, 200D, 32D, 4522)
            ' Client 00009 does not exist in OpeCli, so invoice 503 must not produce a document,
            ' which leaves exactly two.
            Prueba.Ejecutar("BDRfc", strInsert, 503, New Date(2026, 3, 11), "00009", 300D, 48D, 4523)
            AbrirParametros(frm, v, Sub(p)
                                        p.RegistrarToolStripButton1.PerformClick()
                                        p.Close()
                                    End Sub)
            Dim dtDoc As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcDoc_Cve, CxcDoc_Imp, CxcDoc_Ref, CxcDoc_Erp FROM CxcDoc ORDER BY CxcDoc_Cve")
            Assert.Equal(2, dtDoc.Rows.Count)
            ' The expected keys contain the note folios 4521 and 4522 rather than the invoice
            ' numbers 501 and 502, and they end in "01" like the other keys. The amount is
            ' subtotal plus IVA: 100 + 16 = 116.
            Assert.Equal("1200452101", CStr(dtDoc.Rows(0)("CxcDoc_Cve")).Trim)
            Assert.Equal(116D, CDec(dtDoc.Rows(0)("CxcDoc_Imp")))
            Assert.Equal("RFC", CStr(dtDoc.Rows(0)("CxcDoc_Erp")).Trim)
            Assert.Equal("1200452201", CStr(dtDoc.Rows(1)("CxcDoc_Cve")).Trim)
            Dim dtCdx As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcCdx_Cve, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Des, CxcCdx_Fol FROM CxcCdx ORDER BY CxcCdx_Cve")
            Assert.Equal(2, dtCdx.Rows.Count)
            Assert.Equal("0", CStr(dtCdx.Rows(0)("CxcCdx_Nat")))
            ' The second charge is 200 + 32 = 232, and its CxcCdx_Fol holds the note folio 4522.
            Assert.Equal(232D, CDec(dtCdx.Rows(1)("CxcCdx_Deb")))
            Assert.Equal(4522, CInt(dtCdx.Rows(1)("CxcCdx_Fol")))
            ' The description starts with the note folio, a zero account, the branch taken from
            ' FeAnoApr (012) and the location (1).
            Assert.StartsWith("Fol:4521   Cta:000000   Suc:012   Loc:1", CStr(dtCdx.Rows(0)("CxcCdx_Des")))
            Cerrar(frm)
        End Using
    End Sub

    ''' <summary>Auditar Fac abre frmCxc_AudFac con las facturas a credito del periodo e imprime sus renglones.</summary>
    <Fact>
    Public Sub Auditar_Fac_muestra_las_facturas_a_credito_e_imprime_sus_renglones()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirMenu(v)
            ' The two RfcCardex dates, 2026-03-01 and 2026-03-31, hold the invoice dates of 10 and
            ' 12 March.
            Prueba.Vaciar("BDRfc", "RfcFacturas", "RfcClientes", "RfcCardex")
            Prueba.Ejecutar("BDRfc", "INSERT INTO RfcCardex VALUES (@p0)", New Date(2026, 3, 1))
            Prueba.Ejecutar("BDRfc", "INSERT INTO RfcCardex VALUES (@p0)", New Date(2026, 3, 31))
            Prueba.Ejecutar("BDRfc", "INSERT INTO RfcClientes (RfcClientes_Cli, RfcClientes_Nombre) VALUES (@p0, @p1)", Cliente, NombreCliente)
            Dim strInsert As String = "INSERT INTO RfcFacturas (RfcFacturas_Factura, RfcFacturas_Fecha, RfcFacturas_FecTkt, RfcFacturas_Cli, RfcFacturas_Subtotal, RfcFacturas_Iva, RfcFacturas_Propina, RfcFacturas_FolioNota, RfcFacturas_Tip, RfcFacturas_Sfg, RfcFacturas_StatusFac, RfcFacturas_Cc, RfcFacturas_FeSer) " &
                                      "VALUES (@p0, @p1, @p1, @p2, @p3, @p4, 0, 0, 'F', '0', '1', @p5, 'A')"
            Prueba.Ejecutar("BDRfc", strInsert, 601, New Date(2026, 3, 10), Cliente, 100D, 16D, "1")
            Prueba.Ejecutar("BDRfc", strInsert, 602, New Date(2026, 3, 12), Cliente, 200D, 32D, "1")
            ' Invoice 603 has RfcFacturas_Cc = "0", unlike 601 and 602. The expected register
            ' count is 2, and 603 must be missing from the printed rows.
            Prueba.Ejecutar("BDRfc", strInsert, 603, New Date(2026, 3, 12), Cliente, 400D, 64D, "0")
            Dim strReg As String = Nothing
            Dim strReporte As String = Nothing
            AbrirParametros(frm, v, Sub(p)
                                        p.AuditarFacToolStripButton1.PerformClick()
                                        p.Close()
                                    End Sub,
                            Function(f)
                                ' The audit form reads its row count, prints (which opens
                                ' frmCxc_ImpReportes) and closes itself. The report form then
                                ' captures the rendered text of its report source before closing.
                                If TypeOf f Is frmCxc_AudFac Then
                                    Dim a As frmCxc_AudFac = DirectCast(f, frmCxc_AudFac)
                                    f.BeginInvoke(New MethodInvoker(Sub()
                                                                        strReg = a.lblReg.Text
                                                                        a.ImprimirToolStripButton.PerformClick()
                                                                        a.Close()
                                                                    End Sub))
                                    Return True
                                ElseIf TypeOf f Is frmCxc_ImpReportes Then
                                    Dim r As frmCxc_ImpReportes = DirectCast(f, frmCxc_ImpReportes)
                                    f.BeginInvoke(New MethodInvoker(Sub()
                                                                        strReporte = r.CrystalReportViewer1.ReportSource.RenderText()
                                                                        r.Close()
                                                                    End Sub))
                                    Return True
                                End If
                                Return False
                            End Function)
            Assert.Equal("2", strReg)
            Assert.NotNull(strReporte)
            ' The rendered text starts with the report name. Each invoice row is matched by its
            ' number followed by a tab, so that "603" cannot match part of another value.
            Assert.StartsWith("cyrAudFac2", strReporte)
            Assert.Contains("Facturas a crédito", strReporte)
            Assert.Contains("601" & vbTab, strReporte)
            Assert.Contains("602" & vbTab, strReporte)
            Assert.DoesNotContain("603" & vbTab, strReporte)
            Cerrar(frm)
        End Using
    End Sub

    ''' <summary>
    ''' Transferir abre frmCxc_TraerVtaPorFecha con la localizacion asignada en parametros, que copia sus programas
    ''' de fuera a la carpeta de transferencia; un rango de fechas invertido se rechaza con su mensaje (la
    ''' transferencia misma corre esos programas, que no se rehacen).
    ''' </summary>
    <Fact>
    Public Sub Transferir_abre_la_transferencia_de_la_localizacion_asignada()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirMenu(v)
            ' One location, 001 MATRIZ, is created and also assigned in CxcPrm, so the transfer
            ' form should show it in lblLoc and lblNombre.
            Prueba.Vaciar("BDCxc", "CxcLoc")
            Prueba.Ejecutar("BDCxc", "INSERT INTO CxcLoc VALUES (@p0, @p1, @p2)", "001", "MATRIZ", "http://127.0.0.1/")
            Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Loc = @p0, CxcPrm_NomLoc = @p1, CxcPrm_Url = @p2", "001", "MATRIZ", "http://127.0.0.1/")
            ' Los programas de fuera que la forma copia a su carpeta de transferencia, donde los deja la instalacion.
            Dim strPF As String = Path.Combine(CurDir(), "ProgramFiles")
            ' Empty placeholder files are enough, because the test only checks that wget.exe gets
            ' copied and does not run any of them.
            Dim strUti As String = Path.Combine(strPF, "Utilerias SIERRA", "Utilerias de Base de Datos SQL")
            Directory.CreateDirectory(strUti)
            For Each strPrograma As String In {"Pos2Asc.exe", "posb", "SumPos2.exe", "notepad.exe", "wget.exe"}
                File.WriteAllText(Path.Combine(strUti, strPrograma), "")
            Next
            ' The copy's destination is deleted first, so File.Exists afterwards proves that this
            ' run made the copy.
            Dim strTransf As String = Mid(CurDir(), 1, 2) & "\TrfCnr\Transf\wget.exe"
            If File.Exists(strTransf) Then File.Delete(strTransf)
            ' The process-level programfiles variable is pointed at the fake folder so the form
            ' copies from there. The Finally block restores it even when the test fails, so later
            ' tests see the original value.
            Dim strAntes As String = Environment.GetEnvironmentVariable("programfiles")
            Environment.SetEnvironmentVariable("programfiles", strPF)
            Dim strLoc As String = Nothing
            Dim strNombre As String = Nothing
            Try
                AbrirParametros(frm, v, Sub(p)
                                            p.TransferirToolStripButton.PerformClick()
                                            p.Close()
                                        End Sub,
                                Function(f)
                                    If TypeOf f Is frmCxc_TraerVtaPorFecha Then
                                        Dim t As frmCxc_TraerVtaPorFecha = DirectCast(f, frmCxc_TraerVtaPorFecha)
                                        f.BeginInvoke(New MethodInvoker(Sub()
                                                                            strLoc = t.lblLoc.Text
                                                                            strNombre = t.lblNombre.Text
                                                                            ' The end date is set three days before today, a
                                                                            ' range the form must reject with the "Rango de
                                                                            ' fecha inválido" message checked below.
                                                                            t.dtpFecha2.Value = Today.AddDays(-3)
                                                                            t.IniciarToolStripButton.PerformClick()
                                                                            t.Close()
                                                                        End Sub))
                                        Return True
                                    End If
                                    Return False
                                End Function)
            Finally
                Environment.SetEnvironmentVariable("programfiles", strAntes)
            End Try
            ' The copy must already have happened by the time the form closes, independent of the
            ' rejected date range.
            Assert.True(File.Exists(strTransf))
            Assert.Equal("001", strLoc.Trim)
            Assert.Equal("MATRIZ", strNombre.Trim)
            Assert.Contains("Rango de fecha inválido", v.Todo())
            Cerrar(frm)
        End Using
    End Sub
End Class
