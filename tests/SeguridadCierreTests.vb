Imports System.IO
Imports System.Net

Public Class SeguridadCierreTests
    ''' <summary>
    ''' Dos reportes de catalogo dejan renglones en la bitacora; Consultar Seguridad los muestra para hoy y
    ''' los imprime (cyrRepSeguridad con el rango de fechas; con un rango invalido no imprime); Borrar Seguridad
    ''' los borra tras confirmar y solo queda el registro del borrado.
    ''' </summary>
    <Fact>
    Public Sub La_bitacora_se_consulta_se_imprime_y_se_borra()
        Prueba.CrearBases()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = Menu.AbrirMenu(v)
            ' Disabling Timer1 keeps its ticks from interleaving with the menu clicks this test
            ' drives.
            frm.Timer1.Enabled = False
            ' The log table starts empty, so the only rows it holds later are the ones the two
            ' catalog reports write; each catalog gets one seeded row so its report has something
            ' to print.
            Prueba.Vaciar("BDCxc", "CxcSeguridad", "CxcTip")
            Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat) VALUES ('FAC', 'FACTURA', '0')")
            Prueba.Vaciar("BDOpe", "OpeCiu")
            Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCiu VALUES ('001', 'CIUDAD', 'ESTADO', 'PAIS')")
            ' The report output lands in the folder named by CXC_REPORTES; deleting any earlier
            ' file means the text read afterwards comes only from this run's prints.
            Dim strReporte As String = Path.Combine(Environment.GetEnvironmentVariable("CXC_REPORTES"), "cyrRepSeguridad.txt")
            If File.Exists(strReporte) Then File.Delete(strReporte)
            ' A start of -1 makes the count assertion fail if the Consultar Seguridad callback
            ' never runs, instead of passing on a default of zero.
            Dim intVistos As Integer = -1
            ' The handler is given each form and returns True for the ones it scripts and False
            ' for any other. Each scripted form's work goes through BeginInvoke, which queues it
            ' on the UI message loop, so the clicks run after the handler has returned and the
            ' form is up.
            v.Manejador = Function(f)
                              If TypeOf f Is frmCxc_ConsultarTipos Then
                                  Dim t As frmCxc_ConsultarTipos = DirectCast(f, frmCxc_ConsultarTipos)
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      t.ImprimirToolStripButton.PerformClick()
                                                                      t.Close()
                                                                  End Sub))
                              ElseIf TypeOf f Is frmCxc_ConsultaCiudades Then
                                  Dim c As frmCxc_ConsultaCiudades = DirectCast(f, frmCxc_ConsultaCiudades)
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      c.ImprimirToolStripButton.PerformClick()
                                                                      c.Close()
                                                                  End Sub))
                              ElseIf TypeOf f Is frmCxc_ConsultarSeguridad Then
                                  Dim s As frmCxc_ConsultarSeguridad = DirectCast(f, frmCxc_ConsultarSeguridad)
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      ' The grid is counted before any printing, while it
                                                                      ' still shows the default range of today; the two
                                                                      ' catalog reports give 2.
                                                                      intVistos = DirectCast(s.grdSeg.DataSource, DataView).Count
                                                                      s.ImprimirToolStripButton.PerformClick()
                                                                      ' Moving the start date to tomorrow puts it after
                                                                      ' the end date, so the second print must not produce
                                                                      ' a report. The report text is then still expected
                                                                      ' to show today as both ends of the range.
                                                                      s.dtpFechaIni.Value = Today.AddDays(1)
                                                                      s.ImprimirToolStripButton.PerformClick()
                                                                      s.UsuariosToolStripButton.PerformClick()
                                                                      s.Close()
                                                                  End Sub))
                              ElseIf TypeOf f Is frmCxc_BorrarSeguridad Then
                                  Dim b As frmCxc_BorrarSeguridad = DirectCast(f, frmCxc_BorrarSeguridad)
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      b.BorrarToolStripButton.PerformClick()
                                                                      b.Close()
                                                                  End Sub))
                              ElseIf TypeOf f Is frmCxc_ImpReportes Then
                                  Dim r As frmCxc_ImpReportes = DirectCast(f, frmCxc_ImpReportes)
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      r.CrystalReportViewer1.PrintReport()
                                                                      r.Close()
                                                                  End Sub))
                              Else
                                  Return False
                              End If
                              Return True
                          End Function

            frm.TiposDeMovimiento2ToolStripMenuItem1.PerformClick()
            frm.CiudadesToolStripMenuItem1.PerformClick()
            ' Each of the two catalog reports above adds one log row, hence 2.
            Assert.Equal(2, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcSeguridad")))

            ' PerformClick returns only after the scripted Seguridad window has closed, so
            ' intVistos and the report file are already set when the next assertions run.
            frm.ConsultarSeguridadToolStripMenuItem.PerformClick()
            Assert.Equal(2, intVistos)
            Dim strTexto As String = File.ReadAllText(strReporte)
            Dim strHoy As String = Today.ToShortDateString()
            Assert.Contains("RangoFechas = Del " & strHoy & " al " & strHoy, strTexto)
            Assert.Contains("Reporte: Catálogo de ciudades", strTexto)
            Assert.Contains("Reporte: Catálogo de tipos de movimiento", strTexto)

            frm.BorrarSeguridadToolStripMenuItem.PerformClick()
            Dim dt As DataTable = Prueba.Tabla("BDCxc", "SELECT CxcSeguridad_Act FROM CxcSeguridad")
            Assert.Equal(1, dt.Rows.Count)
            ' The two catalog rows plus one more written during the Consultar Seguridad step give
            ' the 3 deleted. After the delete, only the row recording it is left.
            Assert.StartsWith("Borrado: 3 registros de seguridad", CStr(dt.Rows(0)(0)))
            Assert.DoesNotContain("Error", v.Todo())
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' El cierre anual separa la base del año, la copia en la carpeta de datos del servidor con el nombre del
    ''' año siguiente y adjunta las dos; en la nueva quedan los documentos no pagados y la bitácora solo con el
    ''' cierre; los pagados también si el séptimo carácter del vector de parámetros lo pide; SegAnos recibe el
    ''' año nuevo; el menú se oculta, muestra la pantalla final y después se cierra.
    ''' </summary>
    <Theory>
    <InlineData("0", 1)>
    <InlineData("1", 2)>
    Public Sub El_cierre_anual_crea_el_ano_siguiente_con_los_documentos_no_pagados(ByVal strConservar As String, ByVal intDocs As Integer)
        Prueba.CrearBases()
        ' The seeded documents are dated 2026, so the close must create the base for 2027 under
        ' this licence-based name.
        Dim strNueva As String = "BDCxc_" & Prueba.Licencia & "_2027"
        ' The close can change the current directory, so it is saved here and restored in the
        ' Finally.
        Dim strDir As String = CurDir()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = Menu.AbrirMenu(v)
            frm.Timer1.Enabled = False
            Preparar_Cierre(strNueva)
            ' The parameter vector is 100 characters: six zeros, the tested flag in the seventh
            ' position, then 93 zeros. With "0" only the unpaid document B is carried over (1
            ' document); with "1" the paid A is carried too (2 documents).
            modVecCxc = StrDup(6, "0") & strConservar & StrDup(93, "0")
            Dim bolFin As Boolean
            v.Manejador = Function(f)
                              If TypeOf f Is frmCxc_ManCieAnu Then
                                  ' While a message box is up, the close window has not finished
                                  ' its Load, so it is left alone and the handler reports it as
                                  ' not handled.
                                  If HayMensaje() Then Return False
                                  Dim c As frmCxc_ManCieAnu = DirectCast(f, frmCxc_ManCieAnu)
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      Try
                                                                          c.IniciarToolStripButton.PerformClick()
                                                                      Finally
                                                                          ' Un cierre abortado deja la ventana abierta.
                                                                          If mCieAnu = 0 Then c.Close()
                                                                      End Try
                                                                  End Sub))
                                  Return True
                              End If
                              ' The flag records whether the menu still existed when the final
                              ' screen appeared, because the menu should be hidden at that point
                              ' and closed only afterwards.
                              If TypeOf f Is frmCxc_Fin Then bolFin = Not frm.IsDisposed
                              ' Every other form, including confirmations, is passed to
                              ' Menu.Contestar with Menu.Clave, and its result becomes the handled
                              ' flag.
                              Return Menu.Contestar(f, Menu.Clave)
                          End Function
            Try
                frm.CierreAnualToolStripMenuItem.PerformClick()
            Finally
                ChDir(strDir)
                ' Un cierre abortado deja separada la base del año.
                Try
                    ' The year base is reattached in case the close stopped after detaching it. A
                    ' SqlException, such as when it is already attached, is ignored so that the
                    ' real assertions still run.
                    Prueba.EscalarEn("master", "EXEC sp_attach_db '" & Prueba.NombreBD("BDCxc") & "', 'x'")
                Catch ex As SqlException
                End Try
            End Try
            Assert.True(bolFin, v.Todo())
            Assert.Contains("Listo para trabajar con el año 2027", v.Todo())
            Assert.DoesNotContain("Error", v.Todo())
            Assert.Equal(intDocs, CInt(Prueba.EscalarEn(strNueva, "SELECT COUNT(*) FROM CxcDoc")))
            Assert.Equal(1, CInt(Prueba.EscalarEn(strNueva, "SELECT COUNT(*) FROM CxcDoc WHERE CxcDoc_Cve = 'B'")))
            ' The seeded ledger holds A's charge, B's charge and A's payment. With one document
            ' carried over only B's charge remains (2·1−1 = 1); with both carried over all three
            ' remain (2·2−1 = 3).
            Assert.Equal(2 * intDocs - 1, CInt(Prueba.EscalarEn(strNueva, "SELECT COUNT(*) FROM CxcCdx")))
            Assert.Equal("Proceso automático: Cierre anual. Se creó el 2027.", CStr(Prueba.EscalarEn(strNueva, "SELECT RTRIM(CxcSeguridad_Act) FROM CxcSeguridad")))
            Assert.Equal(1, CInt(Prueba.EscalarEn(strNueva, "SELECT COUNT(*) FROM CxcSeguridad")))
            ' The closed year keeps both of its documents whichever way the flag is set.
            Assert.Equal(2, CInt(Prueba.Escalar("BDCxc", "SELECT COUNT(*) FROM CxcDoc")))
            Assert.Contains("2027", CStr(Prueba.Escalar("BDSeg", "SELECT SegAnos_VectorAnos FROM SegAnos")))
        End Using
    End Sub

    ''' <summary>
    ''' El cierre anual no se hace con otros usuarios conectados a la base del año (si no se confirma) ni en
    ''' conexión por Internet: la ventana se cierra sola con su aviso.
    ''' </summary>
    <Fact>
    Public Sub El_cierre_anual_se_niega_con_usuarios_conectados_y_en_internet()
        Prueba.CrearBases()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = Menu.AbrirMenu(v)
            frm.Timer1.Enabled = False
            ' This counts how often the close window got past its Load without a message box. Both
            ' refusals must happen during Load, so it must stay 0.
            Dim intAbierta As Integer
            v.Manejador = Function(f)
                              ' Mientras su Load muestra un aviso la ventana aún no queda abierta.
                              If TypeOf f Is frmCxc_ManCieAnu AndAlso Not HayMensaje() Then
                                  intAbierta += 1
                                  f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                                  Return True
                              End If
                              Return False
                          End Function
            Try
                ' Answering No declines the close when other users are connected. The connection
                ' opened next is the extra session on the year base that triggers that warning.
                v.Respuesta = DialogResult.No
                Using cnn As New SqlConnection(Prueba.Cadena("BDCxc"))
                    cnn.Open()
                    frm.CierreAnualToolStripMenuItem.PerformClick()
                End Using
                Assert.Contains("usuarios conectados", v.Todo())
                v.Respuesta = DialogResult.Yes
                ' The messages are cleared so the next assertion sees only what the Internet check
                ' shows.
                v.Mensajes.Clear()
                ' Setting modCnx to "2" selects the Internet connection mode, which the close
                ' refuses even though confirmations are now answered Yes.
                modCnx = "2"
                frm.CierreAnualToolStripMenuItem.PerformClick()
                Assert.Contains("No es válido en conexión INTERNET", v.Todo())
                Assert.Equal(0, intAbierta)
                ' mCieAnu stays 0 because neither refused attempt started the close.
                Assert.Equal(0, mCieAnu)
            Finally
                ' modCnx is shared module state, so it is put back to "0" even if an assertion
                ' fails.
                modCnx = "0"
            End Try
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>A&amp;cerca De muestra el nombre del programa y la versión como la muestra el menú.</summary>
    <Fact>
    Public Sub Acerca_de_muestra_el_programa_y_su_version()
        Prueba.CrearBases()
        Using v As New Vigia()
            Dim frm As frmCxc_MenuPrincipal = Menu.AbrirMenu(v)
            frm.Timer1.Enabled = False
            Dim strSistema As String = Nothing, strVer As String = Nothing
            v.Manejador = Function(f)
                              If TypeOf f Is frmCxc_AcercaDe Then
                                  Dim a As frmCxc_AcercaDe = DirectCast(f, frmCxc_AcercaDe)
                                  ' The labels are read inside the handler, while the form is
                                  ' still alive; closing goes through its Aceptar button, queued
                                  ' on the message loop.
                                  strSistema = a.lblSistema.Text
                                  strVer = a.lblVer.Text
                                  f.BeginInvoke(New MethodInvoker(AddressOf a.btnAceptar.PerformClick))
                                  Return True
                              End If
                              Return False
                          End Function
            frm.ACercaDeToolStripMenuItem.PerformClick()
            Assert.Equal("Sistema de Cuentas Por Cobrar", strSistema)
            Assert.Equal(frm.lblVer.Text, strVer)
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Manual del usuario: se trae del servidor de documentación (un servidor local, CXC_MANUALES_URL) por
    ''' su ruta y se entrega al visor del sistema (aquí un xdg-open de prueba que anota el archivo).
    ''' </summary>
    <Fact>
    Public Sub El_manual_se_trae_del_servidor_y_se_abre_con_el_visor()
        Prueba.CrearBases()
        ' A fresh folder named with a GUID keeps the fake viewer apart from other runs.
        Dim strDirVisor As String = Path.Combine(Path.GetTempPath(), "visor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDirVisor)
        Dim strAbierto As String = Path.Combine(strDirVisor, "abierto.txt")
        ' The fake xdg-open is a shell script that writes its first argument, the path of the file
        ' to open, into abierto.txt.
        File.WriteAllText(Path.Combine(strDirVisor, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & strAbierto & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(strDirVisor, "xdg-open") & """").WaitForExit()
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Binding to port 0 lets the OS choose a free port. It is read and released so that the
        ' HttpListener can use it.
        Dim tcp As New Sockets.TcpListener(IPAddress.Loopback, 0)
        tcp.Start()
        Dim intPuerto As Integer = DirectCast(tcp.LocalEndpoint, IPEndPoint).Port
        tcp.Stop()
        Dim lst As New HttpListener
        lst.Prefixes.Add("http://127.0.0.1:" & intPuerto & "/")
        lst.Start()
        Dim strPedido As String = Nothing
        Dim bytManual() As Byte = Text.Encoding.ASCII.GetBytes("%PDF-1.4 manual de prueba")
        ' The background thread answers exactly one request, records its path and returns the PDF
        ' bytes. If the listener is closed first, GetContext throws, and the empty Catch ends the
        ' thread quietly.
        Dim hilo As New Threading.Thread(Sub()
                                             Try
                                                 Dim ctx As HttpListenerContext = lst.GetContext()
                                                 strPedido = ctx.Request.Url.AbsolutePath
                                                 ctx.Response.ContentType = "application/pdf"
                                                 ctx.Response.OutputStream.Write(bytManual, 0, bytManual.Length)
                                                 ctx.Response.Close()
                                             Catch ex As Exception
                                             End Try
                                         End Sub)
        ' As a background thread it cannot keep the test process alive if no request ever arrives.
        hilo.IsBackground = True
        hilo.Start()
        Try
            Environment.SetEnvironmentVariable("CXC_MANUALES_URL", "http://127.0.0.1:" & intPuerto)
            ' The fake folder is placed first in PATH, with the Unix separator, so the program
            ' finds this xdg-open before any real one.
            Environment.SetEnvironmentVariable("PATH", strDirVisor & ":" & strPath)
            Using v As New Vigia()
                Dim frm As frmCxc_MenuPrincipal = Menu.AbrirMenu(v)
                frm.Timer1.Enabled = False
                frm.ManualDeoperaciónToolStripMenuItem.PerformClick()
                ' The manual is requested by its fixed path under the server root given in
                ' CXC_MANUALES_URL.
                Assert.Equal("/SierraDocumentacion/Sierra/Manuales/Software/Administracion/Man_CuentasPorCobrar.pdf", strPedido)
                Assert.Empty(v.Mensajes)
                ' The viewer runs as a separate process, so the test waits up to 10 seconds for
                ' the script to write a non-empty path.
                Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(strAbierto) AndAlso New FileInfo(strAbierto).Length > 0, 10000))
                Dim strArchivo As String = File.ReadAllText(strAbierto).Trim()
                ' The file handed to the viewer must hold exactly the bytes the server sent.
                Assert.Equal(bytManual, File.ReadAllBytes(strArchivo))
                File.Delete(strArchivo)
                frm.Dispose()
            End Using
        Finally
            ' The environment variables and the listener are restored and the fake folder removed
            ' even when an assertion fails.
            Environment.SetEnvironmentVariable("CXC_MANUALES_URL", Nothing)
            Environment.SetEnvironmentVariable("PATH", strPath)
            lst.Close()
            Directory.Delete(strDirVisor, True)
        End Try
    End Sub

    ''' <summary>Un aviso (MessageBox) está abierto: la ventana que lo muestra no ha terminado su Load.</summary>
    Private Function HayMensaje() As Boolean
        ' Message boxes are found by comparing type names, since the test does not reference their
        ' form class directly.
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sin base del año siguiente ni sus archivos en la carpeta de datos del servidor; en la base del año un
    ''' documento pagado (A) y uno con saldo (B), y renglones en la bitácora.
    ''' </summary>
    Private Sub Preparar_Cierre(ByVal strNueva As String)
        Try
            ' A next-year base left by an earlier run is dropped. If none exists, the SqlException
            ' is ignored.
            Prueba.EscalarEn("master", "DROP DATABASE " & strNueva)
        Catch ex As SqlException
        End Try
        ' modPathBD uses backslashes, so they are converted to the platform separator before the
        ' Cxc data folder is built. Every file there with this licence's prefix is deleted so the
        ' close can write its copy.
        Dim strDatos As String = Path.Combine(modPathBD.Replace("\"c, Path.DirectorySeparatorChar), "Cxc")
        If Directory.Exists(strDatos) Then
            For Each strArchivo As String In Directory.GetFiles(strDatos, "BDCxc_" & Prueba.Licencia & "_*")
                File.Delete(strArchivo)
            Next
        End If
        Prueba.Vaciar("BDCxc", "CxcDoc", "CxcCdx", "CxcTip", "CxcSeguridad")
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcTip (CxcTip_Tip, CxcTip_Des, CxcTip_Nat) VALUES (@p0, @p1, @p2)", "FAC", "FACTURA", "0")
        ' Two documents dated 1 March 2026 are seeded: A for 100 and B for 200. Each gets a
        ' matching debit row in the ledger.
        For Each doc As Object() In {New Object() {"A", 100D}, New Object() {"B", 200D}}
            Prueba.Ejecutar("BDCxc", "INSERT INTO CxcDoc (CxcDoc_Cve, CxcDoc_Doc, CxcDoc_Num, CxcDoc_Cli, CxcDoc_Nom, CxcDoc_Imp, CxcDoc_Lim, CxcDoc_Fec, CxcDoc_Ven, CxcDoc_Tca, CxcDoc_Tip) " &
                            "VALUES (@p0, @p0, '01', '00001', 'CLIENTE', @p1, 0, @p2, @p2, 1, 'FAC')", doc(0), doc(1), New Date(2026, 3, 1))
            Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Tip) " &
                            "VALUES (@p0, @p0, '01', '00001', '0', @p1, 0, @p2, @p2, 'FAC')", doc(0), doc(1), New Date(2026, 3, 1))
        Next
        ' A credit of 100 on 1 April brings A's balance to zero, making A the paid document and
        ' leaving B with a balance of 200.
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcCdx (CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nat, CxcCdx_Deb, CxcCdx_Hab, CxcCdx_Fec, CxcCdx_Ven, CxcCdx_Tip) " &
                        "VALUES ('A', 'A', '01', '00001', '1', 0, 100, @p0, @p0, 'FAC')", New Date(2026, 4, 1))
        ' A single log row ensures the close has entries to drop, so the new base's log can be
        ' checked to hold only the close record.
        Prueba.Ejecutar("BDCxc", "INSERT INTO CxcSeguridad (CxcSeguridad_Usr, CxcSeguridad_Nom, CxcSeguridad_Tip, CxcSeguridad_Act, CxcSeguridad_Fec) VALUES ('0001', 'USUARIO', 'A', 'Alta', @p0)", Now)
    End Sub
End Class
