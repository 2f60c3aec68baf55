Imports System.IO
Imports System.Reflection

''' <summary>
''' Mantenimiento: modificar y borrar movimientos, borrar documentos pagados y la auditoria de cuentas por
''' cobrar contra contabilidad, cada uno abierto desde su opcion del menu, con la interfase contable activa.
''' </summary>
Public Class MantenimientoTests
    Private Const Cliente As String = "00001"
    Private Const CtaCliente As String = "1105 0001"
    Private Const CtaBanco As String = "1102 0001"
    Private Const CtaVentas As String = "4100 0001"
    Private Const CtaIva As String = "2108 0001"

    ''' <summary>
    ''' Abre el menu con la interfase contable activa (caracter 1 del vector de parametros) y deja un cliente,
    ''' sus tipos de cargo y abono, el banco y las cuentas contables; sin documentos ni polizas.
    ''' </summary>
    Private Function AbrirConCliente(ByVal v As Vigia, Optional ByVal strVector As String = "1") As frmCxc_MenuPrincipal
        Prueba.CrearBases()
        Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0, CxcPrm_CtaIva = @p1, CxcPrm_NomCtaIva = @p2, CxcPrm_Piva = 16", strVector.PadRight(100, "0"c), CtaIva, "IVA TRASLADADO")
        Dim frm As frmCxc_MenuPrincipal = Menu.AbrirMenu(v)
        frm.Timer1.Enabled = False
        Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx", "CxcTip")
        Prueba.Vaciar("BDOpe", "OpeCli")
        Prueba.Vaciar("BDCnt", "CntPol", "CntCdx", "CntCat", "ChpBan")
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip VALUES ('001', 'FACTURA', '0', '001', 'VENTAS', '0', @p0, 'VENTAS', NULL, NULL)", CtaVentas)
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip VALUES ('501', 'PAGO', '1', '501', 'COBRANZA', '0', NULL, NULL, NULL, NULL)")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Cta) VALUES (@p0, 'CLIENTE UNO', @p1)", Cliente, CtaCliente)
        Prueba.Ejecutar("BDCnt", "INSERT INTO ChpBan (ChpBan_Num, ChpBan_Nom, ChpBan_CtaBco, ChpBan_CtaCnt) VALUES ('01', 'BANCO UNO', '0123', @p0)", CtaBanco)
        For Each strCta As String In {CtaCliente, CtaBanco, CtaVentas, CtaIva}
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES (@p0, @p1)", strCta, "CUENTA " & strCta)
        Next
        Return frm
    End Function

    ''' <summary>Un documento con su cargo y su poliza (cliente a ventas e IVA).</summary>
    Private Function PonerCargo(ByVal strDoc As String, ByVal datFec As Date, ByVal decImp As Decimal, ByVal strPol As String, Optional ByVal strCli As String = Cliente) As Integer
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcDoc (CxcDoc_Cve, CxcDoc_Doc, CxcDoc_Num, CxcDoc_Cli, CxcDoc_Nom, CxcDoc_Imp, CxcDoc_Lim, CxcDoc_Fec, CxcDoc_Ven, CxcDoc_Tca, CxcDoc_Tip, CxcDoc_Pol) VALUES (@p0, @p1, '01', @p2, 'CLIENTE UNO', @p3, 0, @p4, @p5, 1, '001', @p6)",
                        strDoc & "01", strDoc, strCli, decImp, datFec, datFec.AddDays(30), strPol)
        Dim intCon As Integer = PonerMovimiento(strDoc, "0", "001", decImp, 0, datFec, strPol, "", strCli)
        If strPol <> "" Then
            PonerPoliza(strPol, datFec, {CtaCliente, CtaIva, CtaVentas}, {decImp, 0, 0}, {0, decImp * 0.16D, decImp * 0.84D})
        End If
        Return intCon
    End Function

    ''' <summary>Un pago al documento, con su poliza (banco al cliente).</summary>
    Private Function PonerPago(ByVal strDoc As String, ByVal datFec As Date, ByVal decImp As Decimal, ByVal strPol As String, Optional ByVal strCli As String = Cliente) As Integer
        Dim intCon As Integer = PonerMovimiento(strDoc, "1", "501", 0, decImp, datFec, strPol, "01", strCli)
        If strPol <> "" Then PonerPoliza(strPol, datFec, {CtaBanco, CtaCliente}, {decImp, 0}, {0, decImp})
        Return intCon
    End Function

    Private Function PonerMovimiento(ByVal strDoc As String, ByVal strNat As String, ByVal strTip As String, ByVal decDeb As Decimal, ByVal decHab As Decimal, ByVal datFec As Date, ByVal strPol As String, ByVal strBan As String, ByVal strCli As String) As Integer
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nom, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Des, CxcCdx_Tca, CxcCdx_Tip, CxcCdx_Pol, CxcCdx_Ban) VALUES (@p0, @p1, '01', @p2, 'CLIENTE UNO', @p3, @p4, @p5, @p6, @p7, @p8, 1, @p9, @p10, @p11)",
                        strDoc & "01", strDoc, strCli, strNat, decDeb, decHab, datFec, datFec.AddDays(30), If(strNat = "0", "VENTA", "PAGO"), strTip, strPol, strBan)
        Return CInt(Prueba.Escalar("BDCxc", "SELECT MAX(CxcCdx_Con) FROM CxcCdx"))
    End Function

    Private Sub PonerPoliza(ByVal strPol As String, ByVal datFec As Date, ByVal ctas() As String, ByVal debe() As Decimal, ByVal haber() As Decimal)
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntPol VALUES (@p0, @p1)", strPol, datFec)
        For i As Integer = 0 To ctas.Length - 1
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntCdx (CntCdx_Clave, CntCdx_Cta, CntCdx_Nom, CntCdx_Des, CntCdx_Ref, CntCdx_Deb, CntCdx_Hab) VALUES (@p0, @p1, 'CUENTA', 'POLIZA', '', @p2, @p3)", strPol, ctas(i), debe(i), haber(i))
        Next
    End Sub

    ''' <summary>Pulsa el control como lo haria el usuario con el raton.</summary>
    Private Sub Pulsar(ByVal ctl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>Escoge en la rejilla de la forma el movimiento aCon y lo pulsa como lo haria el usuario.</summary>
    Private Sub Escoger(ByVal grd As DataGrid, ByVal intCon As Integer)
        Dim dv As DataView = CType(grd.DataSource, DataView)
        For i As Integer = 0 To dv.Count - 1
            If CInt(dv(i)("aCon")) = intCon Then
                grd.CurrentRowIndex = i
                Pulsar(grd)
                Exit Sub
            End If
        Next
        Throw New Exception("El movimiento " & intCon & " no esta en la rejilla (" & dv.Count & " renglones)")
    End Sub

    ''' <summary>
    ''' Corre strAccion sobre la forma de tipo T cuando el menu la abre con ShowDialog y luego la cierra; las
    ''' excepciones de strAccion se guardan para la prueba.
    ''' </summary>
    Private Function EnForma(Of T As Form)(ByVal v As Vigia, ByVal accion As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   f.BeginInvoke(New MethodInvoker(Sub()
                                                       Try
                                                           accion(DirectCast(f, T))
                                                       Catch ex As Exception
                                                           v.Mensajes.Add("EXCEPCION " & ex.ToString())
                                                       End Try
                                                       f.Close()
                                                   End Sub))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Modificar > un pago de 400.00 pasa a 500.00: su renglon en CxcCdx cambia, el saldo del documento
    ''' baja a 500.00 y su poliza se rehace con el banco y el cliente por el nuevo importe.
    ''' </summary>
    <Fact>
    Public Sub Modificar_el_importe_de_un_pago_cambia_cardex_saldo_y_poliza()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirConCliente(v)
            PonerCargo("00000001", New Date(2026, 3, 2), 1000D, "PF00000001")
            Dim intPago As Integer = PonerPago("00000001", New Date(2026, 3, 10), 400D, "PI00000002")
            v.Manejador = EnForma(Of frmCxc_ManModCdx)(v, Sub(f)
                                                              Escoger(f.grdDoc, intPago)
                                                              f.txtAboX.Text = "500.00"
                                                              f.GuardarToolStripButton.PerformClick()
                                                          End Sub)
            frm.ModificarToolStripMenuItem.PerformClick()
            Assert.Equal("", v.Todo())
            Assert.Equal(500D, CDec(Prueba.Escalar("BDCxc", "SELECT CxcCdx_Hab FROM CxcCdx WHERE CxcCdx_Con = @p0", intPago)))
            Assert.Equal(500D, CDec(Prueba.Escalar("BDCxc", "SELECT MAX(CxcDoc_Imp) - (SELECT SUM(CxcCdx_Hab) FROM CxcCdx) FROM CxcDoc")))
            Dim dt As DataTable = Prueba.Tabla("BDCnt", "SELECT CntCdx_Cta, CntCdx_Deb, CntCdx_Hab FROM CntCdx WHERE CntCdx_Clave = 'PI00000002' ORDER BY CntCdx_Con")
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal(CtaBanco, CStr(dt.Rows(0)(0)).Trim)
            Assert.Equal(500D, CDec(dt.Rows(0)(1)))
            Assert.Equal(CtaCliente, CStr(dt.Rows(1)(0)).Trim)
            Assert.Equal(500D, CDec(dt.Rows(1)(2)))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Borrar > un cargo sin pagos: con la opcion de borrar polizas (caracter 5) se van su documento, su
    ''' renglon de cardex y su poliza; el otro documento queda.
    ''' </summary>
    <Fact>
    Public Sub Borrar_un_cargo_quita_su_documento_y_su_poliza()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirConCliente(v, "10001")
            Dim intCargo As Integer = PonerCargo("00000001", New Date(2026, 3, 2), 1000D, "PF00000001")
            PonerCargo("00000002", New Date(2026, 3, 5), 300D, "PF00000003")
            v.Manejador = EnForma(Of frmCxc_ManBorCdx)(v, Sub(f)
                                                              Escoger(f.grdDoc, intCargo)
                                                              f.BorrarToolStripButton1.PerformClick()
                                                          End Sub)
            frm.BorrarToolStripMenuItem.PerformClick()
            Assert.Contains("borrada la póliza contable PF00000001", v.Todo())
            Assert.Equal("0000000201", CStr(Prueba.Escalar("BDCxc", "SELECT CxcDoc_Cve FROM CxcDoc")).Trim)
            Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx WHERE CxcCdx_Con = @p0", intCargo)))
            Assert.Equal(0, CInt(Prueba.Escalar("BDCnt", "SELECT COUNT(*) FROM CntPol WHERE CntPol_Clave = 'PF00000001'")))
            Assert.Equal(0, CInt(Prueba.Escalar("BDCnt", "SELECT COUNT(*) FROM CntCdx WHERE CntCdx_Clave = 'PF00000001'")))
            Assert.Equal(3, CInt(Prueba.Escalar("BDCnt", "SELECT COUNT(*) FROM CntCdx WHERE CntCdx_Clave = 'PF00000003'")))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Borrar sin escoger movimiento no se puede (el boton de borrar esta apagado), y un cargo que ya tiene pagos
    ''' se rechaza con el mensaje de la forma y el boton sigue apagado; nada se borra.
    ''' </summary>
    <Fact>
    Public Sub Borrar_sin_escoger_o_un_cargo_con_pagos_se_rechaza()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirConCliente(v, "10001")
            Dim intCargo As Integer = PonerCargo("00000001", New Date(2026, 3, 2), 1000D, "PF00000001")
            PonerPago("00000001", New Date(2026, 3, 10), 400D, "PI00000002")
            Dim bolSinEscoger As Boolean = True
            Dim bolConPagos As Boolean = True
            v.Manejador = EnForma(Of frmCxc_ManBorCdx)(v, Sub(f)
                                                              bolSinEscoger = f.BorrarToolStripButton1.Enabled
                                                              Escoger(f.grdDoc, intCargo)
                                                              bolConPagos = f.BorrarToolStripButton1.Enabled
                                                          End Sub)
            frm.BorrarToolStripMenuItem.PerformClick()
            Assert.False(bolSinEscoger)
            Assert.Contains("No se permite borrar el documento 00000001" & Chr(13) & "porque ya tiene pagos aplicados.", v.Todo())
            Assert.False(bolConPagos)
            Assert.Equal(1, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcDoc")))
            Assert.Equal(2, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx")))
            Assert.Equal(2, CInt(Prueba.Escalar("BDCnt", "SELECT COUNT(*) FROM CntPol")))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Borrar documentos pagados del ano anterior: se va solo el pagado por completo (con sus movimientos); quedan
    ''' el que tiene saldo, el que se termino de pagar este ano, el pagado del dia siguiente al final del rango y
    ''' el de este ano, fuera del rango.
    ''' </summary>
    <Fact>
    Public Sub Borrar_documentos_pagados_quita_solo_los_pagados_por_completo()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirConCliente(v)
            PonerCargo("00000001", New Date(2025, 2, 3), 300D, "")
            PonerPago("00000001", New Date(2025, 3, 3), 300D, "")
            PonerCargo("00000002", New Date(2025, 4, 3), 500D, "")
            PonerPago("00000002", New Date(2025, 5, 3), 200D, "")
            PonerCargo("00000003", New Date(2025, 6, 3), 100D, "")
            PonerPago("00000003", New Date(2026, 1, 10), 100D, "")
            PonerCargo("00000004", New Date(2026, 2, 3), 100D, "")
            PonerPago("00000004", New Date(2026, 2, 10), 100D, "")
            PonerCargo("00000005", New Date(2025, 7, 1), 100D, "")
            PonerPago("00000005", New Date(2025, 7, 2), 100D, "")
            v.Manejador = EnForma(Of frmCxc_ManBorDocPag)(v, Sub(f)
                                                                 f.dtpFecha1.Value = New Date(2025, 2, 3)
                                                                 f.dtpFecha2.Value = New Date(2025, 6, 30)
                                                                 f.IniciarToolStripButton.PerformClick()
                                                                 Do While f.Bw1.IsBusy
                                                                     Application.DoEvents()
                                                                 Loop
                                                             End Sub)
            frm.BorrarDocumentosPagadosToolStripMenuItem.PerformClick()
            Assert.Contains("Fueron borrados 1 documentos.", v.Todo())
            Dim dt As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcDoc_Doc FROM CxcDoc ORDER BY CxcDoc_Doc")
            Assert.Equal(4, dt.Rows.Count)
            Assert.Equal("00000002", CStr(dt.Rows(0)(0)).Trim)
            Assert.Equal("00000003", CStr(dt.Rows(1)(0)).Trim)
            Assert.Equal("00000004", CStr(dt.Rows(2)(0)).Trim)
            Assert.Equal("00000005", CStr(dt.Rows(3)(0)).Trim)
            Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx WHERE CxcCdx_Doc = '00000001'")))
            Assert.Equal(8, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx")))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Auditoria Erp CxC - Cnt sobre datos con una diferencia sembrada para cada revision: Auditar Cnt cuenta el
    ''' movimiento cuya poliza no esta en contabilidad, y cada auditoria 1-6 escogida con el logo nombra la suya en
    ''' su archivo AuditarCxcN.txt.
    ''' </summary>
    <Fact>
    Public Sub Las_auditorias_nombran_en_su_archivo_la_diferencia_sembrada()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = AbrirConCliente(v)
            PonerCargo("00000001", New Date(2026, 3, 2), 1000D, "PF00000001")
            PonerPago("00000001", New Date(2026, 3, 10), 400D, "PI00000002")
            ' 1: el documento dice 700.00 y su cargo 650.00; la poliza del cargo no esta en CntPol (Auditar Cnt).
            PonerCargo("00000002", New Date(2026, 4, 2), 650D, "PF00000003")
            Prueba.Ejecutar("BDCxc", "UPDATE CxcDoc SET CxcDoc_Imp = 700 WHERE CxcDoc_Doc = '00000002'")
            Prueba.Ejecutar("BDCnt", "DELETE FROM CntPol WHERE CntPol_Clave = 'PF00000003'")
            ' 2: un documento sin cargo en el cardex.
            PonerCargo("00000004", New Date(2026, 4, 3), 200D, "")
            Prueba.Ejecutar("BDCxc", "DELETE FROM CxcCdx WHERE CxcCdx_Doc = '00000004'")
            ' 3: un pago sin documento.
            PonerPago("00000005", New Date(2026, 4, 4), 50D, "PI00000005")
            ' 4: un documento pagado de un cliente que no existe (sin renglones en la cuenta del cliente uno).
            PonerCargo("00000006", New Date(2026, 4, 5), 300D, "PF00000006", "00099")
            PonerPago("00000006", New Date(2026, 4, 6), 300D, "PI00000007", "00099")
            Prueba.Ejecutar("BDCnt", "DELETE FROM CntCdx WHERE CntCdx_Clave IN ('PF00000006', 'PI00000007')")
            ' 5 y 6: en contabilidad el cliente uno debe 25.00 mas que en cuentas por cobrar.
            PonerPoliza("PD00000008", New Date(2026, 4, 7), {CtaCliente}, {25D}, {0D})
            Dim strDir As String = Path.Combine(Mid(CurDir(), 1, 2), "SierraDocs")
            For i As Integer = 1 To 7
                File.Delete(Path.Combine(strDir, "AuditarCxc" & i & ".txt"))
            Next
            v.Manejador = EnForma(Of frmCxc_ConsultarAudCnt)(v, Sub(f)
                                                                    f.AuditarCntToolStripButton1.PerformClick()
                                                                    Do While f.Bw1.IsBusy
                                                                        Application.DoEvents()
                                                                    Loop
                                                                    Pulsar(f.PicLogo)
                                                                    For i As Integer = 0 To 5
                                                                        f.cmbAud.SelectedIndex = i
                                                                        f.btnAud.PerformClick()
                                                                    Next
                                                                End Sub)
            frm.AuditoriaErpToolStripMenuItem.PerformClick()
            Dim leer As Func(Of Integer, String) = Function(i) File.ReadAllText(Path.Combine(strDir, "AuditarCxc" & i & ".txt"))
            Assert.DoesNotContain("EXCEPCION", v.Todo())
            Assert.Contains("Se encontraron 1 movimientos, que", v.Todo())
            Assert.Matches("00000002 \S+ +700\.00 +650\.00 00001", leer(1))
            Assert.DoesNotContain("00000001", leer(1))
            Assert.Matches("00000004 \S+ +200\.00 00001", leer(2))
            Assert.DoesNotContain("00000002", leer(2))
            Assert.Matches(" 00000005 \S+ +0\.00 +50\.00 0 00001", leer(3))
            Assert.Matches("00000006 \S+ +300\.00 .* 00099", leer(4))
            Assert.Matches("0000000601 .* 00099", leer(5))
            Assert.DoesNotContain(" 00001 ", leer(5))
            Assert.Matches("00001 1105 0001 +1200\.00 +1225\.00 +-25\.00 CLIENTE UNO", leer(6))
            Assert.Matches("1200\.00 +1225\.00 +-25\.00", leer(7))
            frm.Dispose()
        End Using
    End Sub
End Class
