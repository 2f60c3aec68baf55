Imports System.IO
Imports System.Reflection

''' <summary>
''' Altas > Clientes (frmCxc_AltaClientes) abierta desde el menu: alta, cambio, consulta y baja de clientes
''' en OpeCli con sus copias en el punto de venta (PdvCli) y en facturacion (RfcClientes,
''' RfcClientesCredRango); importacion de un archivo CSV; asignacion de selecciones (OpeCli_Sel).
''' </summary>
Public Class ClientesTests

    ''' <summary>Catalogos que el cliente usa, y tablas de clientes vacias.</summary>
    Private Sub PrepararCatalogos()
        ' Every table the client form writes to (OpeCli, PdvCli, RfcClientes,
        ' RfcClientesCredRango) is emptied here, so the row counts asserted later count only what
        ' each test created.
        Prueba.CrearBases()
        Prueba.Vaciar("BDOpe", "OpeCli", "OpeCiu", "OpeGpo", "OpeZon", "OpeAge", "OpeIva", "OpeSatBan", "OpeSel")
        Prueba.Vaciar("BDPdv", "PdvCli")
        Prueba.Vaciar("BDRfc", "RfcClientes", "RfcClientesCredRango")
        Prueba.Vaciar("BDCnt", "CntCat")
        ' These catalog rows are what the form's labels read back. MXL becomes "MEXICALI, BAJA
        ' CALIFORNIA", IVA table 1 with 16 is shown as "16.00", and bank 002 is shown as BANAMEX,
        ' as the first test expects.
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeCiu VALUES (@p0, @p1, @p2, @p3)", "MXL", "MEXICALI", "BAJA CALIFORNIA", "MEXICO")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeGpo VALUES (@p0, @p1, @p2, @p3, @p4)", "001", "MAYOREO", "", 0D, "0")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeZon VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", "001", "CENTRO", "", "", "1", "")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeAge VALUES (@p0, @p1, @p2)", "0001", "AGENTE UNO", "001")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeIva VALUES (@p0, @p1, @p2)", "1", 16D, "1")
        Prueba.Ejecutar("BDOpe", "INSERT INTO OpeSatBan VALUES (@p0, @p1, @p2, @p3)", "002", "BANAMEX", "BANCO NACIONAL", "BNM840515VB1")
        ' Three selections, 001 to 003, are loaded so that the grid in the selection test has a
        ' second row (002) to pick.
        For Each strSel As String In {"001", "002", "003"}
            Prueba.Ejecutar("BDOpe", "INSERT INTO OpeSel VALUES (@p0, @p1)", strSel, "SELECCION " & strSel)
        Next
        ' The accounts that Llenar types (1105 0001 0001 and 1105 0001 0002) exist in CntCat.
        ' Their names are "CLIENTES " plus the account, which lblSub2 shows.
        For Each strCta As String In {"1105", "1105 0001", "1105 0001 0001", "1105 0001 0002"}
            Prueba.Ejecutar("BDCnt", "INSERT INTO CntCat VALUES (@p0, @p1)", strCta, "CLIENTES " & strCta)
        Next
    End Sub

    ''' <summary>
    ''' Abre el menu, hace clic en Altas > Clientes y corre accion sobre la forma mientras esta abierta
    ''' (ShowDialog); otras ventanas modales pasan a fnOtras. Al terminar la forma se cierra.
    ''' </summary>
    Private Sub EnClientes(ByVal v As Vigia, ByVal accion As Action(Of frmCxc_AltaClientes), Optional ByVal fnOtras As Func(Of Form, Boolean) = Nothing)
        ' Menu.EnForma receives the menu item to click. fnOtras returns True when it has taken
        ' care of a modal window and False to leave it alone; the lambdas in this class follow
        ' that convention.
        Menu.EnForma(Of frmCxc_AltaClientes)(v, Function(m) m.ClientesToolStripMenuItem, accion, fnOtras)
    End Sub

    ''' <summary>Escribe la clave del cliente como lo haria el usuario (al completar 5 digitos la forma lo busca).</summary>
    Private Sub Clave(ByVal frm As frmCxc_AltaClientes, ByVal strClave As String)
        ' Prueba.Eventos runs right after the text change so that whatever the form does on that
        ' change is finished before the test goes on.
        frm.txtCli.Text = strClave
        Prueba.Eventos()
    End Sub

    ''' <summary>
    ''' Every code typed here exists in the catalogs from PrepararCatalogos. The three Cc fields
    ''' make up OpeCli_Cta ("1105 0001 0001") and the three x fields make up OpeCli_Ct2 ("1105 0001
    ''' 0002"), as the first test asserts. Passing an empty strNombre leaves the name blank so a
    ''' save can be rejected.
    ''' </summary>
    Private Sub Llenar(ByVal frm As frmCxc_AltaClientes, ByVal strRfc As String, ByVal strNombre As String)
        frm.txtRfc.Text = strRfc
        frm.txtNom.Text = strNombre
        frm.txtDom.Text = "AV. REFORMA"
        frm.txtNum.Text = "100"
        frm.txtCol.Text = "CENTRO"
        frm.txtCiu.Text = "MXL"
        frm.txtCp.Text = "21000"
        frm.txtTel.Text = "6865551234"
        frm.txtEma.Text = "cliente@ejemplo.mx"
        frm.txtGpo.Text = "001"
        frm.txtZon.Text = "001"
        frm.txtAge.Text = "0001"
        frm.ctxtClaveIva.Text = "1"
        frm.txtCveSat.Text = "002"
        frm.txtCtaBan.Text = "0123456789"
        frm.txtDias.Text = "30"
        frm.txtCre.Text = "15000"
        frm.txtCc1.Text = "1105"
        frm.txtCc2.Text = "0001"
        frm.txtCc3.Text = "0001"
        frm.txtCc1x.Text = "1105"
        frm.txtcc2x.Text = "0001"
        frm.txtcc3x.Text = "0002"
        ' Events are processed once, after all fields are set, so the description labels show the
        ' looked-up names before anything reads them.
        Prueba.Eventos()
    End Sub

    ''' <summary>
    ''' Alta de dos clientes con ciudad, grupo, zona, agente, tabla de IVA, banco SAT y cuentas contables;
    ''' un guardado sin nombre se rechaza con el aviso de la forma; cambio de uno, consulta (boton Consulta)
    ''' y baja del otro. OpeCli, PdvCli, RfcClientes y RfcClientesCredRango quedan con el cliente cambiado.
    ''' </summary>
    <Fact>
    Public Sub Alta_cambio_consulta_y_baja_de_clientes()
        PrepararCatalogos()
        Dim strAvisoNombre As String = Nothing
        Dim strNomConsultado As String = Nothing
        Dim strCiuConsultada As String = Nothing
        Dim strEtiquetas As String = Nothing
        ' Liga a contabilidad activa (posicion 1 del vector de parametros de Cxc).
        Dim strVecAntes As String = CStr(Prueba.Escalar("BDCxc", "SELECT CxcPrm_Vec FROM CxcPrm"))
        Prueba.Ejecutar("BDCxc", "UPDATE CxcPrm SET CxcPrm_Vec = @p0", "1" & Mid(strVecAntes, 2))
        Using v As New Vigia()
            EnClientes(v,
                Sub(frm)
                    ' The first save is made with an empty name and must be refused. The name is
                    ' then filled in and the same client is saved.
                    Clave(frm, "00001")
                    Llenar(frm, "GODE561231GR8", "")
                    ' The labels are read before any save, so they reflect only the lookups of the
                    ' typed codes; the expected joined string is checked after the form closes.
                    strEtiquetas = String.Join("|", frm.lblCiu.Text, frm.lblGpo.Text, frm.lblZon.Text, frm.lblAge.Text, frm.lblIva.Text, frm.lblCveSat.Text, frm.lblSub2.Text)
                    frm.GuardarToolStripButton.PerformClick()
                    ' The refusal appears as an ErrorProvider message on txtNom rather than a
                    ' message box, which is why Mensajes stays free of it.
                    strAvisoNombre = frm.ErrorProv.GetError(frm.txtNom)
                    frm.txtNom.Text = "DISTRIBUIDORA DEL NORTE"
                    frm.GuardarToolStripButton.PerformClick()

                    ' The second client, 00002, exists only to be found by the search and then
                    ' deleted.
                    Clave(frm, "00002")
                    Llenar(frm, "PEMJ800101AB6", "COMERCIAL DEL SUR")
                    frm.GuardarToolStripButton.PerformClick()

                    ' Typing 00001 again loads the saved client, so this save is a change. Its new
                    ' name is what OpeCli, PdvCli and RfcClientes hold at the end.
                    Clave(frm, "00001")
                    frm.txtNom.Text = "DISTRIBUIDORA DEL NORTE Y ASOCIADOS"
                    frm.GuardarToolStripButton.PerformClick()

                    ' Consulta opens frmCxc_ConsultaClientes, which fnOtras handles by picking
                    ' 00002. The form then shows that client, and Borrar deletes it after the
                    ' confirmation message.
                    frm.ConsultaToolStripButton.PerformClick()
                    strNomConsultado = frm.txtNom.Text
                    strCiuConsultada = frm.lblCiu.Text
                    frm.BorrarToolStripButton.PerformClick()
                End Sub,
                Function(f)
                    If TypeOf f Is frmCxc_ConsultaClientes Then
                        Dim c As frmCxc_ConsultaClientes = DirectCast(f, frmCxc_ConsultaClientes)
                        ' Between the two clients, only "COMERCIAL DEL SUR" matches "SUR", so row
                        ' 0 is client 00002.
                        c.txtNombre.Text = "SUR"
                        c.grdCli.CurrentRowIndex = 0
                        ' The click is posted with BeginInvoke instead of being made directly, so
                        ' it runs from the dialog's own message loop once the dialog is showing.
                        f.BeginInvoke(New MethodInvoker(AddressOf c.InsertarToolStripButton.PerformClick))
                        Return True
                    End If
                    Return False
                End Function)
            Assert.Equal("MEXICALI, BAJA CALIFORNIA|MAYOREO|CENTRO|AGENTE UNO|16.00|BANAMEX|CLIENTES 1105 0001 0001", strEtiquetas)
            Assert.Equal("Este campo requiere información", strAvisoNombre)
            Assert.Equal("COMERCIAL DEL SUR", strNomConsultado)
            Assert.Equal("MEXICALI, BAJA CALIFORNIA", strCiuConsultada)
            ' Exactly one message box is expected, the delete confirmation. Neither the refused
            ' save nor the other saves may raise one.
            Assert.Equal(New String() {"Desea borrar el registro?"}, v.Mensajes.ToArray())
        End Using

        Dim dtCli As DataTable = Prueba.Tabla("BDOpe", "SELECT * FROM OpeCli")
        ' Only one row is left because 00002 was deleted.
        Assert.Equal(1, dtCli.Rows.Count)
        Dim r As DataRow = dtCli.Rows(0)
        Assert.Equal("00001", r("OpeCli_Cve").ToString.Trim)
        Assert.Equal("DISTRIBUIDORA DEL NORTE Y ASOCIADOS", r("OpeCli_Nom").ToString.Trim)
        Assert.Equal("GODE561231GR8", r("OpeCli_Rfc").ToString.Trim)
        Assert.Equal("MXL", r("OpeCli_Ciu").ToString.Trim)
        Assert.Equal("001", r("OpeCli_Gpo").ToString.Trim)
        Assert.Equal("001", r("OpeCli_Zon").ToString.Trim)
        Assert.Equal("0001", r("OpeCli_Age").ToString.Trim)
        Assert.Equal("002", r("OpeCli_BcoSat").ToString.Trim)
        Assert.Equal("1105 0001 0001", r("OpeCli_Cta").ToString.Trim)
        Assert.Equal("1105 0001 0002", r("OpeCli_Ct2").ToString.Trim)
        Assert.Equal(30, CInt(r("OpeCli_Dia")))
        Assert.Equal(15000D, CDec(r("OpeCli_Cre")))

        Dim dtPdv As DataTable = Prueba.Tabla("BDPdv", "SELECT * FROM PdvCli ORDER BY PdvCli_Cve")
        Assert.Equal("DISTRIBUIDORA DEL NORTE Y ASOCIADOS", dtPdv.Rows(0)("PdvCli_Nom").ToString.Trim)
        ' Ordered by key, row 0 is 00001's copy; TabIva 1 comes from ctxtClaveIva.
        Assert.Equal(1, CInt(dtPdv.Rows(0)("PdvCli_TabIva")))
        Dim dtRfc As DataTable = Prueba.Tabla("BDRfc", "SELECT * FROM RfcClientes WHERE RfcClientes_Cli = @p0", "00001")
        Assert.Equal("DISTRIBUIDORA DEL NORTE Y ASOCIADOS", dtRfc.Rows(0)("RfcClientes_Nombre").ToString.Trim)
        Assert.Equal("1", dtRfc.Rows(0)("RfcClientes_ClaveIva").ToString.Trim)
        ' A single credit range row remains for 00001, even though it was saved twice (once as a
        ' new client and once as a change).
        Assert.Equal(1, CInt(Prueba.Escalar("BDRfc", "SELECT COUNT(*) FROM RfcClientesCredRango WHERE RfcClientesCredRango_Cli = @p0", "00001")))
    End Sub

    ''' <summary>
    ''' Importar: un archivo CSV (renglon de titulos, luego clave,nombre) de tres clientes da de alta los
    ''' tres en OpeCli, PdvCli y RfcClientes.
    ''' </summary>
    <Fact>
    Public Sub Importa_clientes_de_un_archivo_csv()
        PrepararCatalogos()
        Dim strCsv As String = Path.Combine(Path.GetTempPath(), "clientes_importar.csv")
        ' The file has a header row and then key,name rows. Keys 11, 12 and 13 are stored padded
        ' to five digits, so "11" becomes "00011" as asserted below.
        File.WriteAllText(strCsv, "Clave,Nombre" & vbCrLf & "11,ABARROTES LUPITA" & vbCrLf & "12,FERRETERIA EL CLAVO" & vbCrLf & "13,PAPELERIA LA HOJA" & vbCrLf)
        Using v As New Vigia()
            EnClientes(v,
                Sub(frm)
                    ' Importar opens a file dialog. On Mono its window type is named DialogForm,
                    ' and ElegirArchivo answers it.
                    frm.ImportarToolStripButton2.PerformClick()
                End Sub,
                Function(f)
                    If f.GetType().Name = "DialogForm" Then
                        Return ElegirArchivo(f, strCsv)
                    End If
                    Return False
                End Function)
            ' Two messages are expected: the confirmation that states the count (3) and the result
            ' "3 de 3".
            Assert.Equal(2, v.Mensajes.Count)
            Assert.StartsWith("Desea importar 3 clientes", v.Mensajes(0))
            Assert.StartsWith("Fueron registrados 3 de 3", v.Mensajes(1))
        End Using
        Dim dt As DataTable = Prueba.Tabla("BDOpe", "SELECT OpeCli_Cve, OpeCli_Nom FROM OpeCli ORDER BY OpeCli_Cve")
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("00011", dt.Rows(0)(0).ToString.Trim)
        Assert.Equal("FERRETERIA EL CLAVO", dt.Rows(1)(1).ToString.Trim)
        Assert.Equal(3, CInt(Prueba.Escalar("BDPdv", "SELECT COUNT(*) FROM PdvCli")))
        Assert.Equal(3, CInt(Prueba.Escalar("BDRfc", "SELECT COUNT(*) FROM RfcClientes")))
    End Sub

    ''' <summary>Contesta el dialogo de abrir archivo de Mono con el archivo dado.</summary>
    Private Function ElegirArchivo(ByVal f As Form, ByVal strArchivo As String) As Boolean
        ' The DialogForm keeps its FileDialog in the private field owner, read here by reflection.
        ' If that value is not a FileDialog, False leaves the window unhandled.
        Dim dlg As FileDialog = TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FileDialog)
        If dlg Is Nothing Then Return False
        ' fileNameComboBox and openSaveButton are private fields of FileDialog. Writing the path
        ' into the combo and clicking the button does what a user choosing the file would do.
        Dim cmb As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), ComboBox)
        Dim btn As Button = CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Button)
        cmb.Text = strArchivo
        ' The button click is posted so that it runs inside the dialog's loop.
        f.BeginInvoke(New MethodInvoker(AddressOf btn.PerformClick))
        Return True
    End Function

    ''' <summary>
    ''' Seleccion: frmCxc_AsignarSel marca la seleccion 002 del cliente; al guardar queda en OpeCli_Sel.
    ''' </summary>
    <Fact>
    Public Sub Asigna_una_seleccion_al_cliente()
        PrepararCatalogos()
        Dim bolMarcada As Boolean
        Using v As New Vigia()
            EnClientes(v,
                Sub(frm)
                    ' Client 00005 is new. The selection is assigned before the first save, so it
                    ' is stored together with the new client.
                    Clave(frm, "00005")
                    Llenar(frm, "GODE561231GR8", "CLIENTE CON SELECCION")
                    ' Seleccion opens frmCxc_AsignarSel, which fnOtras answers. CheckBox2 is read
                    ' after that dialog closes, to confirm the form marks the client as having a
                    ' selection.
                    frm.SeleccionToolStripButton.PerformClick()
                    bolMarcada = frm.CheckBox2.Checked
                    frm.GuardarToolStripButton.PerformClick()
                End Sub,
                Function(f)
                    If TypeOf f Is frmCxc_AsignarSel Then
                        Dim a As frmCxc_AsignarSel = DirectCast(f, frmCxc_AsignarSel)
                        ' Row index 1 is the second listed selection; with 001 to 003 loaded, that
                        ' is 002.
                        a.grdSel.CurrentRowIndex = 1
                        ' OnDoubleClick is protected, so it is invoked by reflection to raise the
                        ' grid's DoubleClick as a real double click would.
                        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a.grdSel, {EventArgs.Empty})
                        f.BeginInvoke(New MethodInvoker(AddressOf a.InsertarToolStripButton.PerformClick))
                        Return True
                    End If
                    Return False
                End Function)
            ' No message box may appear anywhere in this flow.
            Assert.Empty(v.Mensajes)
        End Using
        Assert.True(bolMarcada)
        Dim strSel As String = CStr(Prueba.Escalar("BDOpe", "SELECT OpeCli_Sel FROM OpeCli WHERE OpeCli_Cve = @p0", "00005"))
        ' OpeCli_Sel holds one flag per selection by position. With only 002 marked, the first
        ' three characters are "010".
        Assert.Equal("010", Left(strSel, 3))
    End Sub
End Class
