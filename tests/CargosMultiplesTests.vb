Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' Altas > Movimientos > Cargos multiples (frmCxc_MovimientosMult): varios cargos de un documento con sus
''' vencimientos (dia del mes o cada N dias) y un anticipo, y la impresion de lo registrado.
''' </summary>
Public Class CargosMultiplesTests
    Private Const Cliente As String = "00001"
    Private Const Documento As String = "00000123"

    ''' <summary>Parametros (documentos de 8 digitos), cliente y tipo de cargo; sin documentos ni movimientos.</summary>
    Private Sub Preparar()
        Prueba.CrearBases()
        Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx", "CxcTip", "CxcSeguridad")
        Prueba.Vaciar("BDOpe", "OpeCli")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Nom, OpeCli_Dia, OpeCli_Cre) VALUES (@p0, @p1, @p2, @p3)",
                        Cliente, "CLIENTE UNO", 30, 10000D)
        Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0, CxcPrm_DigDoc = @p1", New String("0"c, 100), 8)
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat) VALUES (@p0, @p1, @p2)", "001", "FACTURA", "0")
    End Sub

    ''' <summary>
    ''' Abre el menu, hace clic en Altas > Movimientos > Cargos multiples y, dentro de la forma, corre accion.
    ''' Las demas ventanas modales van a otras. Lo que falle dentro de la forma se lanza al volver.
    ''' </summary>
    Private Function Registrar(ByVal accion As Action(Of frmCxc_MovimientosMult), Optional ByVal otras As Func(Of Form, Boolean) = Nothing) As Vigia
        Dim v As New Vigia()
        Try
            Menu.EnForma(Of frmCxc_MovimientosMult)(v, Function(m) m.CargosMúltiplesToolStripMenuItem, accion, otras)
        Finally
            v.Dispose()
        End Try
        Return v
    End Function

    ''' <summary>Oprime una tecla en el control, como lo hace el usuario.</summary>
    Private Sub Tecla(ByVal ctl As Control, ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' Teclea cliente y tipo, el anticipo (500 al 10/03/2026) y 3 cargos de strImp desde el 10/03/2026 con
    ''' primer vencimiento datVen, por dia del mes (bolMes) o cada 15 dias, y oprime Guardar.
    ''' </summary>
    Private Sub Cargos(ByVal frm As frmCxc_MovimientosMult, ByVal strImp As String, ByVal datVen As Date, ByVal bolMes As Boolean)
        Dim datFec As New Date(2026, 3, 10)
        frm.txtCli.Text = Cliente
        frm.txtTip.Text = "001"
        frm.txtDocA.Text = Documento
        frm.txtImpA.Text = "500"
        Tecla(frm.txtImpA, Keys.Enter)
        frm.dtpFecA.Value = datFec
        frm.dtpVenA.Value = datFec
        frm.cmbNum.SelectedItem = "03"
        frm.txtImp.Text = strImp
        Tecla(frm.txtImp, Keys.Enter)
        frm.dtpFec.Value = datFec
        frm.dtpVen.Value = datVen
        frm.cmbDias.SelectedItem = "15"
        frm.rad1.Checked = bolMes
        frm.rad2.Checked = Not bolMes
        frm.GuardarToolStripButton.PerformClick()
    End Sub

    ''' <summary>Los documentos y sus cargos: clave, importe y vencimiento de cada uno, en orden de clave.</summary>
    Private Sub RevisarCargos(ByVal ParamArray vencimientos() As Date)
        Dim datDoc As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcDoc_Cve, CxcDoc_Num, CxcDoc_Cli, CxcDoc_Imp, CxcDoc_Fec, CxcDoc_Ven FROM CxcDoc ORDER BY CxcDoc_Cve")
        Dim datCdx As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcCdx_Cve, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Ven, CxcCdx_Des FROM CxcCdx ORDER BY CxcCdx_Cve")
        Assert.Equal(4, datDoc.Rows.Count)
        Assert.Equal(4, datCdx.Rows.Count)
        For i As Integer = 0 To 3
            Dim strCve As String = Documento & Format(i, "00")
            Dim decImp As Decimal = If(i = 0, 500D, 1000D)
            Assert.Equal(strCve, datDoc.Rows(i)("CxcDoc_Cve").ToString.Trim)
            Assert.Equal(Cliente, datDoc.Rows(i)("CxcDoc_Cli").ToString.Trim)
            Assert.Equal(decImp, CDec(datDoc.Rows(i)("CxcDoc_Imp")))
            Assert.Equal(New Date(2026, 3, 10), CDate(datDoc.Rows(i)("CxcDoc_Fec")))
            Assert.Equal(vencimientos(i), CDate(datDoc.Rows(i)("CxcDoc_Ven")))
            Assert.Equal(strCve, datCdx.Rows(i)("CxcCdx_Cve").ToString.Trim)
            Assert.Equal("0", datCdx.Rows(i)("CxcCdx_Nat").ToString)
            Assert.Equal(decImp, CDec(datCdx.Rows(i)("CxcCdx_Deb")))
            Assert.Equal(0D, CDec(datCdx.Rows(i)("CxcCdx_Hab")))
            Assert.Equal(vencimientos(i), CDate(datCdx.Rows(i)("CxcCdx_Ven")))
        Next
        Assert.StartsWith("ANTICIPO " & Documento & "/00", datCdx.Rows(0)("CxcCdx_Des").ToString)
        Assert.StartsWith("FACTURA " & Documento & "/02", datCdx.Rows(2)("CxcCdx_Des").ToString)
    End Sub

    ''' <summary>
    ''' Tres cargos mensuales de 1,000 con un anticipo de 500: quedan el anticipo y los tres documentos con sus
    ''' cargos, vencidos el mismo dia de cada mes desde el primer vencimiento, y al volver a teclear el cliente
    ''' su saldo es la suma; Consultar folio fiscal abre el sistema de facturacion (aqui no instalado).
    ''' </summary>
    <Fact>
    Public Sub Registra_tres_cargos_mensuales_con_anticipo_y_muestra_el_saldo()
        Preparar()
        Dim strSaldo As String = ""
        Dim v As Vigia = Registrar(Sub(frm)
                                       Cargos(frm, "1000", New Date(2026, 4, 10), True)
                                       frm.txtCli.Text = Cliente
                                       strSaldo = frm.lblSal.Text
                                       frm.ConsultarFolioFiscalUUIDCFDIToolStripMenuItem.PerformClick()
                                   End Sub)
        Assert.Equal(2, v.Mensajes.Count)
        Assert.Contains("Anticipo por 500.00", v.Mensajes(0))
        Assert.Equal("No está instalado el sistema de facturación", v.Mensajes(1))
        RevisarCargos(New Date(2026, 3, 10), New Date(2026, 4, 10), New Date(2026, 5, 10), New Date(2026, 6, 10))
        Assert.Equal("3,500.00", strSaldo)
    End Sub

    ''' <summary>Cada 15 dias: el primer cargo vence 15 dias despues del primer vencimiento, y asi cada uno.</summary>
    <Fact>
    Public Sub Registra_tres_cargos_cada_15_dias()
        Preparar()
        Registrar(Sub(frm) Cargos(frm, "1000", New Date(2026, 3, 10), False))
        RevisarCargos(New Date(2026, 3, 10), New Date(2026, 3, 25), New Date(2026, 4, 9), New Date(2026, 4, 24))
    End Sub

    ''' <summary>Un importe cero no se graba: la forma lo marca en el importe y no pide confirmacion.</summary>
    <Fact>
    Public Sub Rechaza_un_importe_cero()
        Preparar()
        Dim strError As String = ""
        Dim v As Vigia = Registrar(Sub(frm)
                                       Cargos(frm, "0", New Date(2026, 4, 10), True)
                                       Dim ep As ErrorProvider = CType(GetType(frmCxc_MovimientosMult).GetProperty("ErrorProv", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), ErrorProvider)
                                       strError = ep.GetError(frm.txtImp)
                                   End Sub)
        Assert.Equal("Este campo debe ser diferente de cero", strError)
        Assert.Empty(v.Mensajes)
        Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcDoc")))
        Assert.Equal(0, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcCdx")))
    End Sub

    ''' <summary>
    ''' Imprimir, despues de guardar, muestra los movimientos del documento registrado en el visor, que los
    ''' imprime.
    ''' </summary>
    <Fact>
    Public Sub Imprime_lo_registrado()
        Preparar()
        Dim strArchivo As String = Path.Combine(Environment.GetEnvironmentVariable("CXC_REPORTES"), "cyrCdx0.txt")
        If File.Exists(strArchivo) Then File.Delete(strArchivo)
        Registrar(Sub(frm)
                      Cargos(frm, "1000", New Date(2026, 4, 10), True)
                      frm.ImprimirToolStripButton.PerformClick()
                  End Sub,
                  Function(f)
                      If Not TypeOf f Is frmCxc_ImpReportes Then Return False
                      Dim r As frmCxc_ImpReportes = DirectCast(f, frmCxc_ImpReportes)
                      f.BeginInvoke(New MethodInvoker(Sub()
                                                          r.CrystalReportViewer1.PrintReport()
                                                          r.Close()
                                                      End Sub))
                      Return True
                  End Function)
        Dim lineas As String() = File.ReadAllLines(strArchivo)
        Assert.Contains("Filtros = Documento " & Documento, lineas)
        Assert.Equal(4, lineas.Where(Function(l) l.Contains(vbTab & Documento & vbTab)).Count())
        Assert.Contains(lineas, Function(l) l.Contains("ANTICIPO " & Documento & "/00"))
        Assert.Contains(lineas, Function(l) l.Contains("FACTURA " & Documento & "/03"))
    End Sub
End Class
