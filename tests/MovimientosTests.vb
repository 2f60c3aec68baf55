Imports System.IO
Imports System.Reflection

''' <summary>
''' Altas > Movimientos > Movimientos (frmCxc_Movimientos): cargos y abonos de un cliente, el recibo, la
''' poliza contable, el pago de varios documentos y la transferencia del ano pasado.
''' </summary>
Public Class MovimientosTests
    Private Const Cliente As String = "00001"
    Private Shared bolAnteriores As Boolean

    ''' <summary>Cliente, tipos de movimiento y parametros; sin documentos ni movimientos.</summary>
    Private Sub Preparar(ByVal strVector As String)
        Prueba.CrearBases()
        ' La forma prueba la contabilidad de los dos anos anteriores; sin ellas cada prueba de conexion
        ' tarda lo que el cliente de Mono espera para reintentar.
        If Not bolAnteriores Then
            Prueba.CrearBase("BDCnt_" & Licencia & "_" & (CInt(Ano) - 1).ToString, "BDCnt.sql")
            Prueba.CrearBase("BDCnt_" & Licencia & "_" & (CInt(Ano) - 2).ToString, "BDCnt.sql")
            bolAnteriores = True
        End If
        Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx", "CxcTip", "CxcSeguridad")
        Prueba.Vaciar("BDOpe", "OpeCli")
        Prueba.Vaciar("BDCnt", "CntPol", "CntCdx", "CntTipPol", "ChpBan")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Cta, OpeCli_CtaNom, OpeCli_Dia, OpeCli_Cre) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                        Cliente, "CLIENTE UNO", "1105 0001", "CLIENTES", 30, 5000D)
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat, CxcTip_Cta, CxcTip_CtaNom) VALUES (@p0, @p1, @p2, @p3, @p4)",
                        "001", "FACTURA", "0", "4100 0001", "VENTAS")
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat) VALUES (@p0, @p1, @p2)", "101", "PAGO", "1")
        Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0, CxcPrm_Piva = @p1, CxcPrm_CtaIva = @p2, CxcPrm_NomCtaIva = @p3",
                        strVector.PadRight(100, "0"c), 16D, "2108 0001", "IVA POR PAGAR")
    End Sub

    ''' <summary>
    ''' Abre el menu, hace clic en Altas > Movimientos > Movimientos y, dentro de la forma, corre accion; las
    ''' demas ventanas modales van a otras. Lo que falle dentro de la forma se lanza al volver.
    ''' </summary>
    Private Function Registrar(ByVal accion As Action(Of frmCxc_Movimientos), Optional ByVal otras As Func(Of Form, Boolean) = Nothing) As Vigia
        Dim v As New Vigia()
        Try
            Menu.EnForma(Of frmCxc_Movimientos)(v, Function(m) m.MovimientosToolStripMenuItem, accion, otras)
        Finally
            v.Dispose()
        End Try
        Return v
    End Function

    ''' <summary>Oprime una tecla en el control, como lo hace el usuario.</summary>
    Private Sub Tecla(ByVal ctl As Control, ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Teclea cliente, tipo, documento e importe y oprime Guardar.</summary>
    Private Sub Movimiento(ByVal frm As frmCxc_Movimientos, ByVal strTip As String, ByVal strDoc As String, ByVal strImp As String)
        frm.txtCli.Text = Cliente
        frm.txtTip.Text = strTip
        frm.txtDoc.Text = strDoc
        Tecla(frm.txtDoc, Keys.Enter)
        frm.txtImp.Text = strImp
        Tecla(frm.txtImp, Keys.Enter)
        frm.GuardarToolStripButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Dos cargos para un cliente y un pago de uno de ellos: los documentos quedan en CxcDoc, los tres
    ''' movimientos en CxcCdx y, al volver a teclear el cliente, su saldo es la suma de los cargos menos el pago.
    ''' </summary>
    <Fact>
    Public Sub Registra_dos_cargos_y_un_pago_y_muestra_el_saldo_del_cliente()
        Preparar("0")
        Dim strSaldo As String = ""
        Dim v As Vigia = Registrar(Sub(frm)
                                       Movimiento(frm, "001", "101", "1000")
                                       Movimiento(frm, "001", "102", "500")
                                       Movimiento(frm, "101", "101", "300")
                                       frm.txtCli.Text = Cliente
                                       strSaldo = frm.lblSal.Text
                                   End Sub)
        Assert.Equal("", v.Todo())
        Dim datDoc As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcDoc_Cve, CxcDoc_Imp, CxcDoc_Cli FROM CxcDoc ORDER BY CxcDoc_Cve")
        Assert.Equal(2, datDoc.Rows.Count)
        Assert.Equal("0000010101", datDoc.Rows(0)("CxcDoc_Cve").ToString.Trim)
        Assert.Equal(1000D, CDec(datDoc.Rows(0)("CxcDoc_Imp")))
        Dim datCdx As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcCdx_Cve, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab FROM CxcCdx ORDER BY CxcCdx_Con")
        Assert.Equal(3, datCdx.Rows.Count)
        Assert.Equal("1", datCdx.Rows(2)("CxcCdx_Nat").ToString)
        Assert.Equal("0000010101", datCdx.Rows(2)("CxcCdx_Cve").ToString.Trim)
        Assert.Equal(300D, CDec(datCdx.Rows(2)("CxcCdx_Hab")))
        Assert.Equal("1,200.00", strSaldo)
    End Sub

    ''' <summary>
    ''' Con "No permitir pagos mayores al documento" (CxcPrm_Vec posicion 12) un pago que excede el saldo del
    ''' documento se rechaza con el mensaje de la forma y no se graba.
    ''' </summary>
    <Fact>
    Public Sub Rechaza_un_pago_mayor_que_el_documento_con_la_opcion_12()
        Preparar(New String("0"c, 11) & "1")
        Cargo("101", 1000D)
        Dim v As Vigia = Registrar(Sub(frm) Movimiento(frm, "101", "101", "1500"))
        Assert.Contains("El pago excede al importe del documento.", v.Todo())
        Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx WHERE CxcCdx_Nat = '1'")))
    End Sub

    ''' <summary>
    ''' Un cargo con un documento que ya existe y un pago a un documento que el cliente no tiene se marcan con
    ''' el aviso de la forma y no dejan grabar.
    ''' </summary>
    <Fact>
    Public Sub Rechaza_un_cargo_repetido_y_un_pago_a_un_documento_que_no_existe()
        Preparar("0")
        Cargo("101", 1000D)
        Dim strRepetido As String = "", strNoExiste As String = ""
        Dim v As Vigia = Registrar(Sub(frm)
                                       Movimiento(frm, "001", "101", "200")
                                       strRepetido = Aviso(frm, frm.txtDoc)
                                       frm.NuevoToolStripButton.PerformClick()
                                       Movimiento(frm, "101", "999", "200")
                                       strNoExiste = Aviso(frm, frm.txtDoc)
                                   End Sub)
        Assert.Equal("El documento ya existe", strRepetido)
        Assert.Equal("El documento_numero_cliente no existe", strNoExiste)
        Assert.Equal(1, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx")))
    End Sub

    ''' <summary>
    ''' Sin cliente la forma no pasa al tipo de movimiento ni deja grabar; un cliente que no existe se marca
    ''' con "El cliente no existe".
    ''' </summary>
    <Fact>
    Public Sub Un_cliente_vacio_o_que_no_existe_no_abre_el_movimiento()
        Preparar("0")
        Dim strAviso As String = ""
        Dim bolTipo, bolGuardar As Boolean
        Registrar(Sub(frm)
                      frm.txtCli.Text = ""
                      Tecla(frm.txtCli, Keys.Enter)
                      bolTipo = frm.txtTip.Enabled
                      bolGuardar = frm.GuardarToolStripButton.Enabled
                      frm.txtCli.Text = "99999"
                      strAviso = Aviso(frm, frm.txtCli)
                      bolTipo = bolTipo Or frm.txtTip.Enabled
                  End Sub)
        Assert.False(bolTipo)
        Assert.False(bolGuardar)
        Assert.Equal("El cliente no existe", strAviso)
        Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx")))
    End Sub

    ''' <summary>
    ''' Imprimir, despues de un pago, manda el recibo (reporte 25) al sustituto de Crystal con el importe en letra.
    ''' </summary>
    <Fact>
    Public Sub Imprime_el_recibo_del_pago_con_el_importe_en_letra()
        Preparar("0")
        Cargo("101", 1000D)
        Dim strRecibo As String = Path.Combine(Reportes(), "Recibo000.txt")
        If File.Exists(strRecibo) Then File.Delete(strRecibo)
        Dim v As Vigia = Registrar(Sub(frm)
                                       Movimiento(frm, "101", "101", "300")
                                       frm.ImprimirToolStripButton.PerformClick()
                                   End Sub)
        Assert.Equal("", v.Todo())
        Dim strTexto As String = File.ReadAllText(strRecibo)
        Assert.Contains("ImpTexto = (TRESCIENTOS PESOS 00/100 M.N.)", strTexto)
        Assert.Contains("Abono = 300", strTexto)
        Assert.Contains("Cliente = " & Cliente, strTexto)
    End Sub

    ''' <summary>
    ''' Con la interfase a contabilidad (posicion 1) el cargo y el pago dejan su poliza en BDCnt (CntPol y sus
    ''' partidas en CntCdx) y su clave en CxcCdx; Imprimir manda tambien la poliza (reporte 47). Un banco que no
    ''' existe no deja a la vista los datos del anterior.
    ''' </summary>
    <Fact>
    Public Sub Con_la_interfase_graba_la_poliza_en_contabilidad()
        Preparar("1")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntTipPol VALUES (@p0, @p1)", "PF", "FACTURAS")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntTipPol VALUES (@p0, @p1)", "PI", "INGRESOS")
        Prueba.Ejecutar("BDCnt", "INSERT INTO ChpBan (ChpBan_Num, ChpBan_Nom, ChpBan_CtaBco, ChpBan_CtaCnt) VALUES (@p0, @p1, @p2, @p3)", "01", "BANCO UNO", "123456", "1102 0001")
        Dim strPoliza As String = Path.Combine(Reportes(), "cyrPoliza2.txt")
        If File.Exists(strPoliza) Then File.Delete(strPoliza)
        Dim strBanco As String = ""
        Dim v As Vigia = Registrar(Sub(frm)
                                       Movimiento(frm, "001", "101", "1000")
                                       Movimiento(frm, "101", "101", "300")
                                       frm.ImprimirToolStripButton.PerformClick()
                                       frm.txtBan.Text = "01" : strBanco = frm.lblNombreBanco.Text
                                       frm.txtBan.Text = "03" : strBanco &= "|" & frm.lblNombreBanco.Text & frm.lblCuentaBanco.Text & frm.lblSaldo.Text
                                   End Sub)
        Assert.Equal("", v.Todo())
        Assert.Equal("BANCO UNO|", strBanco)
        Dim strMes As String = Format(Today.Month, "00")
        Dim datPol As DataTable = Prueba.Tabla("BDCnt", "SELECT CntPol_Clave FROM CntPol ORDER BY CntPol_Clave")
        Assert.Equal(2, datPol.Rows.Count)
        Assert.Equal("PF" & strMes & "000001", datPol.Rows(0)(0).ToString.Trim)
        Assert.Equal("PI" & strMes & "000001", datPol.Rows(1)(0).ToString.Trim)
        Dim datCar As DataTable = Prueba.Tabla("BDCnt", "SELECT CntCdx_Cta, CntCdx_Deb, CntCdx_Hab FROM CntCdx WHERE CntCdx_Clave = @p0 ORDER BY CntCdx_Con", "PF" & strMes & "000001")
        Assert.Equal(3, datCar.Rows.Count)
        Assert.Equal("1105 0001", datCar.Rows(0)("CntCdx_Cta").ToString.Trim)
        Assert.Equal(1000D, CDec(datCar.Rows(0)("CntCdx_Deb")))
        Assert.Equal(160D, CDec(datCar.Rows(1)("CntCdx_Hab")))
        Assert.Equal(840D, CDec(datCar.Rows(2)("CntCdx_Hab")))
        Dim datAbo As DataTable = Prueba.Tabla("BDCnt", "SELECT CntCdx_Cta, CntCdx_Deb, CntCdx_Hab FROM CntCdx WHERE CntCdx_Clave = @p0 ORDER BY CntCdx_Con", "PI" & strMes & "000001")
        Assert.Equal("1102 0001", datAbo.Rows(0)("CntCdx_Cta").ToString.Trim)
        Assert.Equal(300D, CDec(datAbo.Rows(0)("CntCdx_Deb")))
        Assert.Equal(300D, CDec(datAbo.Rows(1)("CntCdx_Hab")))
        Assert.Equal("PI" & strMes & "000001", CStr(Prueba.Escalar("BDCxc", "SELECT CxcCdx_Pol FROM CxcCdx WHERE CxcCdx_Nat = '1'")).Trim)
        Assert.Contains("FolioPol = PI" & strMes & "000001", File.ReadAllText(strPoliza))
    End Sub

    ''' <summary>
    ''' Con el pago de multiples documentos (posicion 13) el importe del pago se reparte en frmCxc_ConsultaDocs
    ''' y se graba un abono por cada documento pagado.
    ''' </summary>
    <Fact>
    Public Sub Un_pago_se_reparte_entre_varios_documentos_con_la_opcion_13()
        Preparar(New String("0"c, 12) & "1")
        Cargo("101", 1000D)
        Cargo("102", 500D)
        Pagar_101_y_102(Sub(d)
                            d.radTot.Checked = True
                            For i As Integer = 0 To 1
                                d.grdDoc.CurrentRowIndex = i
                                Clic(d.grdDoc)
                            Next
                        End Sub)
    End Sub

    ''' <summary>
    ''' Con la opcion 13 y "aplicar a todos los de la referencia" (radTod), el clic en un documento paga los
    ''' documentos de su referencia; uno sin referencia no se toca.
    ''' </summary>
    <Fact>
    Public Sub Un_pago_con_la_opcion_13_se_aplica_a_los_documentos_de_la_referencia()
        Preparar(New String("0"c, 12) & "1")
        Cargo("100", 200D)
        Prueba.Ejecutar("BDCxc", "UPDATE CxcDoc SET CxcDoc_Ref = NULL")
        Cargo("101", 1000D)
        Cargo("102", 500D)
        Pagar_101_y_102(Sub(d)
                            d.radTod.Checked = True
                            d.grdDoc.CurrentRowIndex = 1
                            Clic(d.grdDoc)
                        End Sub)
    End Sub

    ''' <summary>
    ''' Registra un pago de 1,500.00 del cliente, escoge en frmCxc_ConsultaDocs con elegir y revisa que se
    ''' grabaron, sin mensajes, los abonos de 1,000.00 al documento 101 y de 500.00 al 102.
    ''' </summary>
    Private Sub Pagar_101_y_102(ByVal elegir As Action(Of frmCxc_ConsultaDocs))
        Dim v As Vigia = Registrar(Sub(frm)
                                       frm.txtCli.Text = Cliente
                                       frm.txtTip.Text = "101"
                                       frm.txtImp.Text = "1500"
                                       Tecla(frm.txtImp, Keys.Enter)
                                       frm.GuardarToolStripButton.PerformClick()
                                   End Sub,
                                   Function(f)
                                       If TypeOf f Is frmCxc_ConsultaDocs Then
                                           f.BeginInvoke(New MethodInvoker(Sub() elegir(DirectCast(f, frmCxc_ConsultaDocs))))
                                           Return True
                                       End If
                                       Return False
                                   End Function)
        Assert.Equal("", v.Todo())
        Dim datCdx As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcCdx_Cve, CxcCdx_Hab FROM CxcCdx WHERE CxcCdx_Nat = '1' ORDER BY CxcCdx_Cve")
        Assert.Equal(2, datCdx.Rows.Count)
        Assert.Equal("0000010101", datCdx.Rows(0)("CxcCdx_Cve").ToString.Trim)
        Assert.Equal(1000D, CDec(datCdx.Rows(0)("CxcCdx_Hab")))
        Assert.Equal(500D, CDec(datCdx.Rows(1)("CxcCdx_Hab")))
    End Sub

    ''' <summary>
    ''' Transferir trae a este ano los movimientos de la base del ano pasado (BDCxc de la licencia y el ano
    ''' anterior, creada y actualizada como en el arranque).
    ''' </summary>
    <Fact>
    Public Sub Transfiere_los_movimientos_del_ano_pasado()
        Preparar("0")
        Dim strBDAnt As String = "BDCxc_" & Licencia & "_" & (CInt(Ano) - 1).ToString
        Prueba.CrearBase(strBDAnt, "BDCxc.sql")
        Call New dllActualizaBDCxc.claActBDCxc().AutVerCxc(Prueba.CadenaDe(strBDAnt))
        Using cnn As New SqlConnection(Prueba.CadenaDe(strBDAnt))
            cnn.Open()
            Dim cmd As New SqlCommand("INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nom, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Des, CxcCdx_Tca, CxcCdx_Tip, CxcCdx_Pol, CxcCdx_Ban, CxcCdx_Fol) " &
                                      "VALUES ('0000009901', '00000099', '01', @Cli, 'CLIENTE UNO', '0', 700, 0, '20251120', '20251220', 'FACTURA 99', 1, '001', '', '', 0)", cnn)
            cmd.Parameters.AddWithValue("@Cli", Cliente)
            cmd.ExecuteNonQuery()
        End Using
        Dim v As Vigia = Registrar(Sub(frm) frm.TransferirToolStripButton.PerformClick())
        Assert.Contains("Se transfirieron 1 movimientos de " & strBDAnt, v.Todo())
        Dim datCdx As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcCdx_Cve, CxcCdx_Deb, CxcCdx_Fec FROM CxcCdx")
        Assert.Equal(1, datCdx.Rows.Count)
        Assert.Equal("0000009901", datCdx.Rows(0)("CxcCdx_Cve").ToString.Trim)
        Assert.Equal(700D, CDec(datCdx.Rows(0)("CxcCdx_Deb")))
        Assert.Equal(New Date(2025, 11, 20), CDate(datCdx.Rows(0)("CxcCdx_Fec")))
    End Sub

    ''' <summary>
    ''' Registrar Creditos Pos da de alta como cargo (origen PDV) cada credito del punto de venta; con la
    ''' interfase, la venta de un credito con cuenta propia va a esa cuenta con su nombre y la del siguiente a la
    ''' del tipo de cargo.
    ''' </summary>
    <Fact>
    Public Sub Registra_los_creditos_del_punto_de_venta_como_cargos()
        Preparar("1")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntTipPol VALUES (@p0, @p1)", "PF", "FACTURAS")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntTipPol VALUES (@p0, @p1)", "PI", "INGRESOS")
        Prueba.Ejecutar("BDCnt", "DELETE FROM CntCat WHERE CntCat_Clave = @p0", "4300 0001")
        Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES (@p0, @p1)", "4300 0001", "VENTAS POS")
        Prueba.Vaciar("BDCxc", "CxcCre")
        Dim strInsert As String = "INSERT INTO CxcCre (CxcCre_Fol, CxcCre_Reg, CxcCre_Cli, CxcCre_Cnt, CxcCre_Cta, CxcCre_Loc, CxcCre_Fec, CxcCre_Cgo, CxcCre_Cre) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)"
        Prueba.Ejecutar("BDCxc", strInsert, "00000776", "00001", Cliente, "4300 0001", "000001", "001", New Date(2026, 3, 2), 116D, 116D)
        Prueba.Ejecutar("BDCxc", strInsert, "00000777", "00001", Cliente, Nothing, "000001", "001", New Date(2026, 3, 2), 450D, 450D)
        Dim v As Vigia = Registrar(Sub(frm) frm.mnuRegCrePos.PerformClick())
        Assert.Contains("Se registraron 2 créditos Pos.", v.Todo())
        Dim datDoc As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcDoc_Cve, CxcDoc_Imp, CxcDoc_Erp FROM CxcDoc WHERE CxcDoc_Doc = @p0", "00000777")
        Assert.Equal("0000077701", datDoc.Rows(0)("CxcDoc_Cve").ToString.Trim)
        Assert.Equal(450D, CDec(datDoc.Rows(0)("CxcDoc_Imp")))
        Assert.Equal("PDV", datDoc.Rows(0)("CxcDoc_Erp").ToString.Trim)
        Assert.Equal(450D, CDec(Prueba.Escalar("BDCxc", "SELECT CxcCdx_Deb FROM CxcCdx WHERE CxcCdx_Doc = @p0", "00000777")))
        Assert.Equal("4300 0001|VENTAS POS|97.44;4100 0001|VENTAS|378.00", Guion.Filas("BDCnt", "SELECT CntCdx_Cta, CntCdx_Nom, CntCdx_Hab FROM CntCdx WHERE LEFT(CntCdx_Cta, 1) = '4' ORDER BY CntCdx_Con"))
    End Sub

    ''' <summary>Un cargo ya registrado (documento y movimiento), como lo deja la forma.</summary>
    Private Sub Cargo(ByVal strDoc As String, ByVal decImp As Decimal)
        Dim strCve As String = strDoc.PadLeft(8, "0"c) & "01"
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcDoc (CxcDoc_Cve, CxcDoc_Doc, CxcDoc_Num, CxcDoc_Cli, CxcDoc_Nom, CxcDoc_Imp, CxcDoc_Lim, CxcDoc_Fec, CxcDoc_Ven, CxcDoc_Tca, CxcDoc_Tip, CxcDoc_Pol, CxcDoc_Erp, CxcDoc_Ref) VALUES (@p0, @p1, '01', @p2, 'CLIENTE UNO', @p3, 0, @p4, @p4, 1, '001', '', 'CXC', 0)",
                        strCve, strDoc.PadLeft(8, "0"c), Cliente, decImp, New Date(2026, 1, 15))
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nom, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Des, CxcCdx_Tca, CxcCdx_Tip, CxcCdx_Pol, CxcCdx_Ban, CxcCdx_Fol) VALUES (@p0, @p1, '01', @p2, 'CLIENTE UNO', '0', @p3, 0, @p4, @p4, 'FACTURA', 1, '001', '', '', 0)",
                        strCve, strDoc.PadLeft(8, "0"c), Cliente, decImp, New Date(2026, 1, 15))
    End Sub

    ''' <summary>El texto que el ErrorProvider de la forma muestra junto a ctl.</summary>
    Private Function Aviso(ByVal frm As frmCxc_Movimientos, ByVal ctl As Control) As String
        Dim ep As ErrorProvider = CType(GetType(frmCxc_Movimientos).GetProperty("ErrorProv", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), ErrorProvider)
        Return ep.GetError(ctl)
    End Function

    ''' <summary>Un clic del usuario en el control.</summary>
    Private Sub Clic(ByVal ctl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    Private Function Reportes() As String
        Return If(Environment.GetEnvironmentVariable("CXC_REPORTES"), Path.GetTempPath())
    End Function
End Class
