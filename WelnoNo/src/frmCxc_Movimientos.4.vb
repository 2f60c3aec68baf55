Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_Movimientos
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' The fields of frmCxc_Movimientos.vb are declared without New, so every one this form uses is
    ''' created here, before InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        claExhibeLogo = New claseExhibeLogo()
        ' Each method that uses one of these connections sets its ConnectionString just before
        ' Open and closes and disposes it in its Finally block, so the empty objects created here
        ' carry no settings of their own.
        cnnBDOpe = New SqlConnection()
        cnnBDCxc = New SqlConnection()
        cnnBDOpeCli = New SqlConnection()
        cnnBDCxcTip = New SqlConnection()
        cnnBDCxcNat = New SqlConnection()
        cnnBDCxcDoc = New SqlConnection()
        cnnBDOpeCiu = New SqlConnection()
        cnnBDOpeCdx = New SqlConnection()
        cnnBDCxcCdx = New SqlConnection()
        cnnBDCxcAnt = New SqlConnection()
        cnnBDCnt = New SqlConnection()
        cnnBDCntCdx = New SqlConnection()
        cnnBDCntImporte = New SqlConnection()
        cnnBDCntfolio = New SqlConnection()
        ' claImpTxt is the converter that Imprime_Recibo uses to turn the last payment amount into
        ' words for the receipt.
        claImpTxt = New claseImporteAtexto()
        claRegSeg = New claseRegistraSeguridad()
        dapCnt = New SqlDataAdapter()
        cmdCnt = New SqlCommand()
        dapCdx = New SqlDataAdapter()
        dasCdx = New DataSet()
        dapCdx2 = New SqlDataAdapter()
        dasCdx2 = New DataSet()
        davCdx2 = New DataView()
        dapDoc = New SqlDataAdapter()
        ' Methods such as Leer_Doc and Leer_Cliente replace these commands with a new SqlCommand
        ' before running a query. Their Finally blocks still call Dispose on the field when Open
        ' failed first, so the field must not be Nothing at that point. cmdImporte is not created
        ' here, and Exhibe_Saldo checks it for Nothing before disposing it.
        cmdDoc = New SqlCommand()
        dapCiudades = New SqlDataAdapter()
        cmdCiudades = New SqlCommand()
        cmdDatos = New SqlCommand()
        dapBan = New SqlDataAdapter()
        cmdBan = New SqlCommand()
        dapTipPol = New SqlDataAdapter()
        cmdTipPol = New SqlCommand()
        dapCli = New SqlDataAdapter()
        cmdCli = New SqlCommand()
        dapNat = New SqlDataAdapter()
        cmdNat = New SqlCommand()
        dapTip = New SqlDataAdapter()
        cmdTip = New SqlCommand()
        dapPol = New SqlDataAdapter()
        cmdFolio = New SqlCommand()
        ' Upper bound 7: MsgErr(0) to MsgErr(7), filled by Msg_Error.
        MsgErr = New String(7) {}
        ' ctrlMenu is used from index 1 to intMaxOpc; element 0 is not used.
        intMaxOpc = 3
        ctrlMenu = New System.Windows.Forms.MenuItem(3) {}
        ' strClaveCnt is the key that Leer_ParametrosCnt looks up in CntPrm to load modVecAud, the
        ' per-month audit flags.
        strClaveCnt = "0001"
        ' Ejecutar_Recibo joins strPf, this folder and the invoicing subfolder to build the
        ' program path.
        strDirZalvirio = modPathDirZalvirio
        ' Nothing is registered yet, so there is nothing to print.
        bolStaImp = True
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components holds only the components the designer created. It stays Nothing when there
        ' are none, so it is checked before being disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ' Conexión a la contabilidad del año del movimiento (actual, anterior o el de hace dos años)
    Dim strCnnPol As String

#Region "Procedimientos"
    'Módulo con mensajes de error
    Private Sub Msg_Error()
        ' In the code shown, only MsgErr(0) is read, by ValidaCampos when the document is empty.
        ' The other entries just have to exist at their indexes.
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub
    Private Sub Nombre_Mes()
        ' Val turns the two-digit month into a number, e.g. "03" gives 3. A value outside 1 to 12
        ' matches no Case and leaves modNomMes as it was.
        Select Case Val(modMesOpe)
            Case 1 : modNomMes = "Enero"
            Case 2 : modNomMes = "Febrero"
            Case 3 : modNomMes = "Marzo"
            Case 4 : modNomMes = "Abril"
            Case 5 : modNomMes = "Mayo"
            Case 6 : modNomMes = "Junio"
            Case 7 : modNomMes = "Julio"
            Case 8 : modNomMes = "Agosto"
            Case 9 : modNomMes = "Septiembre"
            Case 10 : modNomMes = "Octubre"
            Case 11 : modNomMes = "Noviembre"
            Case 12 : modNomMes = "Diciembre"
        End Select
    End Sub
    'Opciones en menú principal
    Private Sub Carga_controles()
        ' Must run before Autoriza_Opciones, which enables or disables ctrlMenu(1) to ctrlMenu(3)
        ' by index. An unfilled slot would be Nothing there.
        ctrlMenu(1) = mnuAltCli
        ctrlMenu(2) = mnuAltTip
        ctrlMenu(3) = mnuAltIva
    End Sub
    Private Sub Autoriza_Opciones()
        ' intJ and intAut are class fields, not locals. Autoriza_opcion reads both, so each Case
        ' sets intAut, the position in modOpciones, before the call: 3, 4 and 29 for the three
        ' menus.
        For intJ = 1 To intMaxOpc
            Select Case intJ
                Case 1              '"Altas de clientes"
                    intAut = 3
                    Call Autoriza_opcion()
                Case 2              '"Altas de tipos de movimiento"
                    intAut = 4
                    Call Autoriza_opcion()
                Case 3              '"Altas de tablas de iva"
                    intAut = 29
                    Call Autoriza_opcion()
            End Select
        Next
    End Sub
    Private Sub Autoriza_opcion()
        ' Mid is 1-based and returns "" when intAut lies beyond the end of modOpciones, so a short
        ' options string disables the menu instead of throwing.
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub
    'Botones según parámetros: Recibo EP sólo con la opción 29 de CxcPrm
    Private Sub Autoriza_botones()
        ' Position 29 of modVecCxc also controls whether Proceso_Grabar starts the invoicing
        ' program after a payment. This button is the manual way to run that program for the last
        ' payment.
        If Mid(modVecCxc, 29, 1) = "1" Then
            LimpiaToolStripButton1.Enabled = True
        Else
            LimpiaToolStripButton1.Enabled = False
        End If
        ' Se habilita al registrar un movimiento.
        ImprimirToolStripButton.Enabled = Not bolStaImp
    End Sub
    'Número de documento: 00 a 99 (el índice 1 es el 01)
    Private Sub Cargar_cmbNum()
        ' The list is cleared first, so calling this again does not add a second set of 100 items.
        ' StrDup with a count of 0 gives "", so 7 becomes "07" and 42 stays "42".
        cmbNum.Items.Clear()
        For intI = 0 To 99
            cmbNum.Items.Add(StrDup(2 - Len(intI.ToString), "0") & intI.ToString)
        Next
    End Sub
    ''' <summary>
    ''' Decides whether the accounting interface is on. staCnx ends as "1" only when the connection
    ''' test passes, the month in modMesOpe is not flagged as audited, and position 1 of modVecCxc
    ''' is not "0". Each failed check sets the same three flags to zero and turns the labels red. A
    ''' later check overwrites the message of an earlier one, so a dead connection with the manual
    ''' option shows the manual message.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        'Verifica si hay conexion a la BD de Contabilidad
        If PruebaConexion_BDCnt("", "", "") <> "" Then
            'Sin conexion
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada.  " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0 : mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        Else
            'Con conexion
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Activada.  " & vbCr & modstrBDCnt)
            staCnx = "1"
            modIntCnx = 1 : mIntCnt = 1
            lblBDCnt.ForeColor = Color.Green
            ' Carga modVecAud antes de revisar el mes auditado.
            Call Leer_ParametrosCnt()
            ' With modMesOpe "03", position 3 of modVecAud is tested. If Leer_ParametrosCnt found
            ' no row or failed, modVecAud may be empty; Mid then returns "" and the month counts
            ' as not audited.
            If Mid(modVecAud, Val(modMesOpe), 1) = "1" Then
                'Material auditado, se bloquea acceso a contabilidad
                lblMsgBD.ForeColor = Color.Red
                lblMsgBD.Text = "Interfase a Contabilidad Inactivada. a " & modstrBDCnt & " sin conexión."
                ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Si hay conexión a la Base de Datos, " & vbCr & "pero no se permiten movimientos porque" & vbCr & "el mes contable está auditado.")
                ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Mes auditado. " & vbCr & modstrBDCnt)
                staCnx = "0"
                modIntCnx = 0 : mIntCnt = 0
                lblBDCnt.ForeColor = Color.Red
            End If
        End If
        'VecCxc(1) = 0 ==> El cliente tiene la opcion de no afectar la conta
        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0 : mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        End If
        ' Validar_TipoDePoliza, called from Load after this when staCnx is "1", can still turn the
        ' interface off and copies staCnx into modStaCnx again.
        modStaCnx = staCnx
    End Sub
    Private Sub Leer_ParametrosCnt()
        Try
            bolExisteRegistro = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = @Cve"
            cmdCnt = New SqlCommand(strPrm, cnnBDCnt)
            cmdCnt.Parameters.AddWithValue("@Cve", strClaveCnt)
            darCnt = cmdCnt.ExecuteReader
            If darCnt.HasRows Then
                If darCnt.Read Then
                    Try
                        ' GetString(2) reads the third column by position. A NULL or non-string
                        ' value there throws and leaves modVecAud as "". When there is no row at
                        ' all, modVecAud keeps whatever it held before.
                        modVecAud = darCnt.GetString(2)
                        bolExisteRegistro = True
                    Catch ex As Exception
                        modVecAud = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This Finally block also runs when Open fails. Close on a connection that never
            ' opened does nothing, so the cleanup needs no extra test.
            cmdCnt.Dispose()
            If Not darCnt Is Nothing Then darCnt.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    'Rutinas para verificar la prueba de conexión: "" = con conexión, si no el texto del error
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' The three optional arguments are ignored. Each of these functions only picks which
        ' connection string Prueba_Conexion tries: the current-year database, or the two
        ' earlier-year databases whose strings Load builds.
        Return Prueba_Conexion(modstrcnnBDCnt)
    End Function
    Public Function PruebaConexion_BDCntAnt1(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        Return Prueba_Conexion(strcnnBDCnt1)
    End Function
    Public Function PruebaConexion_BDCntAnt2(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        Return Prueba_Conexion(strCnnBDCnt2)
    End Function
    Private Function Prueba_Conexion(ByVal strCnn As String) As String
        Dim cnnPrueba As New SqlConnection
        Try
            cnnPrueba.ConnectionString = strCnn
            cnnPrueba.Open()
            ' The Finally block still closes and disposes the connection after this Return. A
            ' successful test leaves no connection open and returns "", while a failure returns
            ' the exception message, which callers only compare with "".
            Return ""
        Catch ex As Exception
            Return ex.Message
        Finally
            cnnPrueba.Close()
            cnnPrueba.Dispose()
        End Try
    End Function
    'Los tipos de póliza de cargos (modPolCar) y abonos (modPolAbo) deben existir en contabilidad
    Private Sub Validar_TipoDePoliza()
        bolExisteTipPol = True
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            ' Checks the charge journal type first, then the payment type. The first type not
            ' found shows one message and leaves the loop, so a second missing type is not
            ' reported.
            For Each strTipPol In New String() {modPolCar, modPolAbo}
                cmdTipPol = New SqlCommand("SELECT COUNT(*) FROM vwTipPol WHERE aCve = @Cve", cnnBDCnt)
                ' Appending "" turns a Nothing value into "" before Trim, so a type that was never
                ' set is counted in vwTipPol as an empty key instead of throwing.
                cmdTipPol.Parameters.AddWithValue("@Cve", (strTipPol & "").Trim)
                If CInt(cmdTipPol.ExecuteScalar) = 0 Then
                    bolExisteTipPol = False
                    MessageBox.Show("No existe el tipo de póliza " & strTipPol & " en " & modstrBDCnt & "." & vbCr & "Se inactiva la interfase a Contabilidad.", "Tipo de póliza", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit For
                End If
                cmdTipPol.Dispose()
            Next
        Catch ex As Exception
            bolExisteTipPol = False
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdTipPol.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        ' Any failure here, whether a missing type or an exception, turns the interface off with
        ' the same flags Conexion_a_Contabilidad uses, and updates modStaCnx.
        If Not bolExisteTipPol Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. p " & modstrBDCnt & " sin tipo de póliza."
            staCnx = "0"
            modIntCnx = 0 : mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
            modStaCnx = staCnx
        End If
    End Sub
    'Módulo para inicializar campos
    Private Sub Inicializar_Campos()
        txtCli.Text = ""
        lblCli.Text = ""
        lblDom.Text = ""
        lblCiu.Text = ""
        txtTip.Text = ""
        lblTip.Text = ""
        lblNat.Text = ""
        txtDoc.Text = ""
        ' Load calls this before Cargar_cmbNum fills the combo. With an empty list, setting the
        ' index would throw, so the selection of "01" is skipped until there are at least two
        ' items.
        If cmbNum.Items.Count > 1 Then cmbNum.SelectedIndex = 1
        txtImp.Text = ""
        txtIva.Text = ""
        dtpFec.Value = Today.Date
        dtpVen.Value = Today.Date
        txtDias.Text = ""
        txtDes.Text = ""
        txtUuid.Text = ""
        ' The exchange rate goes back to the default from modTca, with 0 replaced by 1. With
        ' modTca 0 the box shows "1.0000".
        decTca = modTca
        If decTca = 0 Then decTca = 1
        txtTca.Text = Format(decTca, "#,##0.0000")
        lblCar.Text = ""
        lblAbo.Text = ""
        lblSal.Text = ""
        lblLim.Text = ""
        lblDis.Text = ""
        chkAnt.Checked = False
        chkAnt.Visible = False
        ' Captura manual del iva: opción 24
        txtIva.Visible = (Mid(modVecCxc, 24, 1) = "1")
        ' These fields carry the client accounts and the current journal line from Leer_Cliente
        ' into Crear_PolizaContab. They are reset so a new entry cannot reuse the previous
        ' client's accounts.
        strCtaCli = "" : strNomCli = "" : strCtaCli2 = "" : strNomCli2 = ""
        strCta = "" : strNom = "" : strRef = "" : strCon = ""
        decDeb = 0 : decHab = 0
        strClavePol = ""
        modBanDoc = False
        modDecFalta = 0
        Call Inicializar_Banco()
        ' Replaces the journal grid with a new empty table, so lines from the previous movement
        ' are not shown or saved again.
        Call Carga_FormatoGrid2()
        ErrorProv.SetError(txtCli, "")
        ErrorProv.SetError(txtTip, "")
        ErrorProv.SetError(txtDoc, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtDes, "")
        ' txtCli is not in ActivarInactivar_controles, so every caller of this method enables
        ' txtCli again by itself.
        Call ActivarInactivar_controles(False)
        Call ActivarInactivar_Grabar(False)
        bolNuevoCdx = True
    End Sub
    Private Sub Inicializar_Banco()
        txtBan.Text = ""
        txtBan.Enabled = False
        lblNombreBanco.Text = ""
        lblCuentaBanco.Text = ""
        lblSucursalBanco.Text = ""
        lblCtaContab.Text = ""
        lblSaldo.Text = ""
        lblLeyMon.Text = ""
        PicLogoBanco.Image = Nothing
        ' Clearing strCtaContab and bolExisteBan forces a new bank lookup before a payment can
        ' pass the bank checks in Grabar_Registro.
        strCtaContab = ""
        bolExisteBan = False
        ErrorProv.SetError(txtBan, "")
    End Sub
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)
        ' txtCli, txtBan and txtTca are not touched here. The callers and the bank lookup manage
        ' them separately.
        txtTip.Enabled = bolValor
        txtDoc.Enabled = bolValor
        cmbNum.Enabled = bolValor
        txtImp.Enabled = bolValor
        txtIva.Enabled = bolValor
        dtpFec.Enabled = bolValor
        dtpVen.Enabled = bolValor
        txtDias.Enabled = bolValor
        txtDes.Enabled = bolValor
        txtUuid.Enabled = bolValor
    End Sub
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        GuardarToolStripButton.Enabled = bolValor
    End Sub
    'Ayudas de txtDoc: Tool_Tip2 en abonos, Tool_Tip3 en cargos
    Private Sub Tool_Tip2()
        ' Each of these two helpers clears the other tooltip's text on txtDoc, so only the help
        ' for the current nature shows.
        ToolTip3.SetToolTip(txtDoc, "")
        ToolTip2.SetToolTip(txtDoc, "Documento que se paga. Clic derecho para consultar documentos")
        ToolTip2.SetToolTip(txtImp, "Importe del pago")
    End Sub
    Private Sub Tool_Tip3()
        ToolTip2.SetToolTip(txtDoc, "")
        ToolTip3.SetToolTip(txtDoc, "Número del documento nuevo")
        ToolTip3.SetToolTip(txtImp, "Importe del documento")
    End Sub
    'Módulo para validar los datos
    Private Function ValidaCampos() As Boolean
        ' El pago de múltiples documentos (opción 13) se registra sin un documento.
        If Len(txtDoc.Text) = 0 And Not (strNatu = "1" And Mid(modVecCxc, 13, 1) = "1") Then
            Beep()
            ErrorProv.SetError(txtDoc, MsgErr(0))
            txtDoc.Focus()
            Return False
        Else
            ErrorProv.SetError(txtDoc, "")
        End If
        ' The client is read from the database again at save time. A client deleted after it was
        ' picked fails here, and Leer_Cli also refreshes lblCli, intDias and decLimCre, which
        ' Grabar_Doc stores.
        Call Leer_Cli()
        If bolExisteCli = False Then
            Beep()
            ErrorProv.SetError(txtCli, "No existe el cliente")
            txtCli.Focus()
            Return False
        Else
            ErrorProv.SetError(txtCli, "")
        End If
        ' Commas are removed before Val because Val stops at the first character it cannot read:
        ' "1,250.00" would give 1, while "1250.00" gives 1250. Only zero is rejected, so a
        ' negative amount passes this check.
        If Val(txtImp.Text.Replace(",", "")) = 0 Then
            Beep()
            ErrorProv.SetError(txtImp, "Este campo debe ser diferente de cero")
            txtImp.Focus()
            Return False
        Else
            ErrorProv.SetError(txtImp, "")
        End If
        Return True
    End Function
    ''' <summary>
    ''' Builds a SQL literal for the queries that Grabar_Registro pastes into strDoc. Blank input
    ''' becomes the unquoted word NULL. Otherwise single quotes are doubled and the trimmed text is
    ''' wrapped in quotes, e.g. AB'C becomes 'AB''C'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function
    'Módulo para leer vwDoc con la consulta que deja el llamador en strDoc
    Private Sub Leer_Doc()
        Try
            ' Runs strDoc as plain SQL text with no parameters. The caller must set strDoc to a
            ' complete literal query just before the call, because Leer_InfoDoc reuses the same
            ' field for a parameterized query. bolExisteDoc only tells whether a row exists; no
            ' column is read.
            bolExisteDoc = False
            cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
            cnnBDCxcDoc.Open()
            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc)
            darDoc = cmdDoc.ExecuteReader
            If darDoc.HasRows = True Then
                If darDoc.Read Then
                    bolExisteDoc = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdDoc.Dispose()
            If Not darDoc Is Nothing Then darDoc.Close()
            cnnBDCxcDoc.Close()
            cnnBDCxcDoc.Dispose()
        End Try
    End Sub
    'Módulo para leer tabla OpeCli del cliente de txtCli
    Private Sub Leer_Cli()
        ' Trims the box text so the key matches OpeCli_Cve even if spaces were typed or pasted.
        Call Leer_Cliente(txtCli.Text.Trim)
    End Sub
    Private Sub Leer_Cliente(ByVal strCveCliX As String)
        Try
            bolExisteCli = False
            ' intDias and decLimCre are zeroed before the query, so a missing client leaves no
            ' credit days and no limit. lblCli, lblDom and the account fields are only written
            ' when a row is found.
            intDias = 0
            decLimCre = 0
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve"
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            cmdCli.Parameters.AddWithValue("@Cve", strCveCliX)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows = True Then
                If darCli.Read Then
                    Try
                        ' Columns are read by position. Each read has its own Try, so a NULL or
                        ' mismatched column resets only that field and the client still counts as
                        ' found.
                        lblCli.Text = darCli.GetString(2).Trim
                    Catch exN As Exception
                        lblCli.Text = ""
                    End Try
                    Try
                        lblDom.Text = darCli.GetString(3).Trim
                    Catch exN As Exception
                        lblDom.Text = ""
                    End Try
                    Try
                        strCiu = darCli.GetString(5).Trim
                    Catch exN As Exception
                        strCiu = ""
                    End Try
                    ' Leer_Ciudad runs while darCli is still open. It uses its own connection,
                    ' cnnBDOpeCiu, so the two readers do not share one connection.
                    Call Leer_Ciudad()                               'Carga descripción de la ciudad
                    Try
                        strCtaCli = darCli.GetString(16).Trim
                    Catch exN As Exception
                        strCtaCli = ""
                    End Try
                    Try
                        strNomCli = darCli.GetString(17).Trim
                    Catch exN As Exception
                        strNomCli = ""
                    End Try
                    Try
                        strCtaCli2 = darCli.GetString(18).Trim
                    Catch exN As Exception
                        strCtaCli2 = ""
                    End Try
                    Try
                        strNomCli2 = darCli.GetString(19).Trim
                    Catch exN As Exception
                        strNomCli2 = ""
                    End Try
                    Try
                        intDias = darCli.GetInt32(22)
                    Catch exN As Exception
                        intDias = 0
                    End Try
                    Try
                        decLimCre = darCli.GetDecimal(23)
                    Catch exN As Exception
                        decLimCre = 0
                    End Try
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCli.Dispose()
            If Not darCli Is Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub
    'Lee descripción de la ciudad
    Private Sub Leer_Ciudad()
        Try
            bolExisteCiu = False
            cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiu.Open()
            strCiudades = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = @Cve"
            cmdCiudades = New SqlCommand(strCiudades, cnnBDOpeCiu)
            cmdCiudades.Parameters.AddWithValue("@Cve", strCiu)
            darCiudades = cmdCiudades.ExecuteReader
            If darCiudades.HasRows = True Then
                If darCiudades.Read Then
                    Try
                        ' Only column 1, the city description, is used. When the city key is not
                        ' found, lblCiu keeps its previous text.
                        lblCiu.Text = darCiudades.GetString(1).Trim
                    Catch exN As Exception
                        lblCiu.Text = ""
                    End Try
                    bolExisteCiu = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCiudades.Dispose()
            If Not darCiudades Is Nothing Then darCiudades.Close()
            cnnBDOpeCiu.Close()
            cnnBDOpeCiu.Dispose()
        End Try
    End Sub
    'Obtiene naturaleza y cuentas contables a partir de la clave del tipo
    Private Sub Leer_Tip()
        Try
            bolExisteTip = False
            cnnBDCxcTip.ConnectionString = modstrcnnBDCxc
            cnnBDCxcTip.Open()
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Tip = @Tip"
            cmdTip = New SqlCommand(strTip, cnnBDCxcTip)
            cmdTip.Parameters.AddWithValue("@Tip", txtTip.Text.Trim)
            darTip = cmdTip.ExecuteReader
            If darTip.HasRows = True Then
                If darTip.Read Then
                    Try
                        lblTip.Text = darTip.GetString(1).Trim
                    Catch exN As Exception
                        lblTip.Text = ""
                    End Try
                    Try
                        ' A NULL or unreadable nature falls back to "0", so such a type is handled
                        ' as a charge everywhere strNatu is tested. When the type itself is not
                        ' found, strNatu keeps the previous value.
                        strNatu = darTip.GetString(2).Trim       '"0"= Cargo;"1"=Abono
                    Catch exN As Exception
                        strNatu = "0"
                    End Try
                    ' Leer_Nat reads strNatu, so it must come after the nature is set. It uses its
                    ' own connection while darTip stays open.
                    Call Leer_Nat()                         'Carga descripción de la naturaleza
                    Try
                        ' The type's accounts fall back to "0", not "". A charge journal built
                        ' with such a type still gets a third line, with account "0".
                        strCtaContabTip = darTip.GetString(6).Trim
                    Catch exN As Exception
                        strCtaContabTip = "0"
                    End Try
                    Try
                        strNomCtaContabTip = darTip.GetString(7).Trim
                    Catch exN As Exception
                        strNomCtaContabTip = "0"
                    End Try
                    Try
                        strCtaCompTip = darTip.GetString(8).Trim
                    Catch exN As Exception
                        strCtaCompTip = "0"
                    End Try
                    Try
                        strNomCtaCompTip = darTip.GetString(9).Trim
                    Catch exN As Exception
                        strNomCtaCompTip = "0"
                    End Try
                    bolExisteTip = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdTip.Dispose()
            If Not darTip Is Nothing Then darTip.Close()
            cnnBDCxcTip.Close()
            cnnBDCxcTip.Dispose()
        End Try
    End Sub
    'Leer naturaleza
    Private Sub Leer_Nat()
        Try
            bolExisteNat = False
            cnnBDCxcNat.ConnectionString = modstrcnnBDCxc
            cnnBDCxcNat.Open()
            strNat = "SELECT * FROM CxcNat WHERE CxcNat_Nat = @Nat"
            cmdNat = New SqlCommand(strNat, cnnBDCxcNat)
            ' Only the description label comes from CxcNat. The nature value itself is already
            ' fixed by Leer_Tip.
            cmdNat.Parameters.AddWithValue("@Nat", strNatu)
            darNat = cmdNat.ExecuteReader
            If darNat.HasRows = True Then
                If darNat.Read Then
                    Try
                        lblNat.Text = darNat.GetString(1).Trim
                    Catch exN As Exception
                        lblNat.Text = ""
                    End Try
                    bolExisteNat = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNat.Dispose()
            If Not darNat Is Nothing Then darNat.Close()
            cnnBDCxcNat.Close()
            cnnBDCxcNat.Dispose()
        End Try
    End Sub
    'Lee el banco de txtBan en contabilidad (ChpBan)
    Private Sub Leer_Banco()
        Try
            bolExisteBan = False
            ' strCtaContab is cleared before the query, so a failed or empty lookup leaves no
            ' account. Grabar_Registro then refuses the payment.
            strCtaContab = ""
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            ' cnnBDCnt is shared with Leer_ParametrosCnt, Validar_TipoDePoliza and Nombre_Cuenta.
            ' Each of them opens, closes and disposes it within the same call, so their uses never
            ' overlap.
            cnnBDCnt.Open()
            strBan = "SELECT * FROM ChpBan WHERE ChpBan_Num = @Num"
            cmdBan = New SqlCommand(strBan, cnnBDCnt)
            cmdBan.Parameters.AddWithValue("@Num", txtBan.Text.Trim)
            darBan = cmdBan.ExecuteReader
            If darBan.HasRows = True Then
                If darBan.Read Then
                    Try
                        lblNombreBanco.Text = darBan.GetString(1).Trim
                    Catch exN As Exception
                        lblNombreBanco.Text = ""
                    End Try
                    Try
                        lblSucursalBanco.Text = darBan.GetString(2).Trim
                    Catch exN As Exception
                        lblSucursalBanco.Text = ""
                    End Try
                    Try
                        lblCuentaBanco.Text = darBan.GetString(3).Trim
                    Catch exN As Exception
                        lblCuentaBanco.Text = ""
                    End Try
                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch exN As Exception
                        strCtaContab = ""
                    End Try
                    bolExisteBan = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdBan.Dispose()
            If Not darBan Is Nothing Then darBan.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    'Cuenta contable del banco y su saldo en contabilidad (CntCdx)
    Private Sub Exhibe_Saldo()
        lblCtaContab.Text = strCtaContab
        decSaldo = 0
        Try
            cnnBDCntImporte.ConnectionString = modstrcnnBDCnt
            cnnBDCntImporte.Open()
            ' The balance is total debits minus total credits for the bank's account, e.g.
            ' 10,000.00 - 2,500.00 = 7,500.00. With no movements both SUMs are NULL and the
            ' balance stays 0.
            cmdImporte = New SqlCommand("SELECT SUM(CntCdx_Deb), SUM(CntCdx_Hab) FROM CntCdx WHERE CntCdx_Cta = @Cta", cnnBDCntImporte)
            cmdImporte.Parameters.AddWithValue("@Cta", strCtaContab)
            darImporte = cmdImporte.ExecuteReader
            If darImporte.Read Then
                If Not IsDBNull(darImporte(0)) Then decSaldo = CDec(darImporte(0))
                If Not IsDBNull(darImporte(1)) Then decSaldo = decSaldo - CDec(darImporte(1))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If Not darImporte Is Nothing Then darImporte.Close()
            If Not cmdImporte Is Nothing Then cmdImporte.Dispose()
            cnnBDCntImporte.Close()
            cnnBDCntImporte.Dispose()
        End Try
        lblSaldo.Text = Format(decSaldo, "#,##0.00")
    End Sub
    'Cargos, abonos, saldo, límite y disponible del cliente
    Private Sub Exhibe_Saldos2()
        decCar = 0
        decAbo = 0
        Try
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            ' Charges and payments are the SUMs of the debit and credit columns over every
            ' movement of the client. NULL sums, when the client has no movements, stay 0.
            cmdDatos = New SqlCommand("SELECT SUM(CxcCdx_Deb), SUM(CxcCdx_Hab) FROM CxcCdx WHERE CxcCdx_Cli = @Cli", cnnBDCxcCdx)
            cmdDatos.Parameters.AddWithValue("@Cli", txtCli.Text.Trim)
            darCli = cmdDatos.ExecuteReader
            If darCli.Read Then
                If Not IsDBNull(darCli(0)) Then decCar = CDec(darCli(0))
                If Not IsDBNull(darCli(1)) Then decAbo = CDec(darCli(1))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If Not darCli Is Nothing Then darCli.Close()
            cmdDatos.Dispose()
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
        End Try
        ' decLimCre must already come from Leer_Cliente, as in txtCli_TextChanged. For example,
        ' charges 30,000, payments 12,000 and limit 50,000 give a balance of 18,000 and 32,000
        ' available. The available amount goes negative once the balance exceeds the limit.
        decSal = decCar - decAbo
        decDis = decLimCre - decSal
        lblCar.Text = Format(decCar, "#,##0.00")
        lblAbo.Text = Format(decAbo, "#,##0.00")
        lblSal.Text = Format(decSal, "#,##0.00")
        lblLim.Text = Format(decLimCre, "#,##0.00")
        lblDis.Text = Format(decDis, "#,##0.00")
    End Sub
    'Lee el documento txtDoc/cmbNum: en abonos del cliente, en cargos de cualquier cliente.
    'Deja importe (decTotDoc), pagos (decTotPag) y saldo (decSaldo) del documento.
    Private Sub Leer_InfoDoc()
        bolExisteDoc = False
        decTotDoc = 0 : decTotPag = 0 : decSaldo = 0
        ' Appending "" where strNum is used turns a Nothing value, when no item is selected, into
        ' "" instead of failing the parameter.
        strNum = cmbNum.SelectedItem
        Try
            cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
            cnnBDCxcDoc.Open()
            ' A payment must belong to the client on screen. For a charge the document key is
            ' checked across every client, to match the duplicate test in Grabar_Registro.
            If strNatu = "1" Then
                strDoc = "SELECT * FROM vwDoc WHERE aCli = @Cli AND aDoc = @Doc AND aNum = @Num"
            Else
                strDoc = "SELECT * FROM vwDoc WHERE aDoc = @Doc AND aNum = @Num"
            End If
            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc)
            If strNatu = "1" Then cmdDoc.Parameters.AddWithValue("@Cli", txtCli.Text.Trim)
            cmdDoc.Parameters.AddWithValue("@Doc", txtDoc.Text.Trim)
            cmdDoc.Parameters.AddWithValue("@Num", strNum & "")
            darDoc = cmdDoc.ExecuteReader
            If darDoc.Read Then
                bolExisteDoc = True
                Try : decTotDoc = CDec(darDoc("aImp")) : Catch exN As Exception : decTotDoc = 0 : End Try
                Try : datAnoDoc = CDate(darDoc("aVen")) : Catch exN As Exception : datAnoDoc = Today.Date : End Try
                ' mRef carries the document's reference to Ejecutar_Recibo, which sends it instead
                ' of the document number when it is neither empty nor "0".
                Try : mRef = darDoc("aRef").ToString.Trim : Catch exN As Exception : mRef = "" : End Try
            End If
            ' The reader must be closed before a second command runs on the same connection.
            ' Otherwise ExecuteScalar fails because a DataReader is already open on it.
            darDoc.Close()
            If bolExisteDoc Then
                cmdDoc = New SqlCommand("SELECT SUM(CxcCdx_Hab) FROM CxcCdx WHERE CxcCdx_Cve = @Cve", cnnBDCxcDoc)
                ' Payments are looked up by the same key used when saving, document plus number:
                ' "00000123" and "01" give "0000012301". A document of 5,000.00 with 1,200.00 paid
                ' has a remaining balance of 3,800.00.
                cmdDoc.Parameters.AddWithValue("@Cve", txtDoc.Text.Trim & strNum)
                Dim objPag As Object = cmdDoc.ExecuteScalar
                If Not IsDBNull(objPag) And Not objPag Is Nothing Then decTotPag = CDec(objPag)
                decSaldo = decTotDoc - decTotPag
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdDoc.Dispose()
            If Not darDoc Is Nothing Then darDoc.Close()
            cnnBDCxcDoc.Close()
            cnnBDCxcDoc.Dispose()
        End Try
    End Sub
    'Exhibe en pantalla el documento tecleado: nuevo en cargos, su saldo en abonos
    Private Sub Exhibe_InfoDoc()
        Call Leer_InfoDoc()
        Select Case strNatu
            Case "0"
                ' Every early Exit Sub here skips ActivarInactivar_Grabar(True) at the end, so
                ' Save stays disabled until a usable document is entered.
                If bolExisteDoc Then
                    Beep()
                    ErrorProv.SetError(txtDoc, "El documento ya existe")
                    txtDoc.Focus()
                    Exit Sub
                End If
                ' Descripción: tipo y documento, y el cliente salvo con la opción 15
                If Mid(modVecCxc, 15, 1) = "1" Then
                    ' The description for a charge is the type description, a space, then
                    ' document/number, e.g. 00000123/01, with the client name added unless option
                    ' 15 is on.
                    txtDes.Text = lblTip.Text.Trim & " " & txtDoc.Text.Trim & "/" & strNum
                Else
                    txtDes.Text = lblTip.Text.Trim & " " & txtDoc.Text.Trim & "/" & strNum & " " & lblCli.Text.Trim
                End If
                dtpVen.Enabled = True
                txtDias.Enabled = True
            Case "1"
                If Not bolExisteDoc Then
                    Beep()
                    ErrorProv.SetError(txtDoc, "El documento_numero_cliente no existe")
                    txtDoc.Focus()
                    Exit Sub
                End If
                ' A payment starts with the document's remaining balance as its amount, and the
                ' due date shown is the document's own due date.
                txtImp.Text = Format(decSaldo, "#,##0.00")
                dtpVen.Value = datAnoDoc
                mDoc = txtDoc.Text.Trim
                ' Descripción del pago: sólo el número con la opción 16, sin cliente con la 15
                If Mid(modVecCxc, 16, 1) = "1" Then
                    ' With option 16 the payment text carries only the number, e.g. "01".
                    ' Otherwise it carries document_number, e.g. "00000123_01".
                    strCon = strNum
                Else
                    strCon = txtDoc.Text.Trim & "_" & strNum
                End If
                If Mid(modVecCxc, 15, 1) = "1" Then
                    txtDes.Text = "PAGO F/ " & strCon
                Else
                    txtDes.Text = "PAGO F/ " & strCon & ", " & lblCli.Text.Trim
                End If
        End Select
        ErrorProv.SetError(txtDoc, "")
        txtImp.Enabled = True
        ' The VAT box is enabled only for charges. Payments never take a captured VAT, which
        ' matches the condition in Proceso_Grabar.
        txtIva.Enabled = (strNatu = "0")
        dtpFec.Enabled = True
        txtDes.Enabled = True
        Call ActivarInactivar_Grabar(True)
        txtImp.Focus()
    End Sub
    'bolImp = True cuando el pago excede el saldo del documento
    Private Sub Validar_Documento()
        ' The document is read again at save time, so decSaldo reflects payments saved since it
        ' was first shown.
        Call Leer_InfoDoc()
        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0
        End Try
        ' Only an amount above the balance blocks the save. With a balance of 3,800.00, a payment
        ' of 3,800.00 passes and 4,000.00 sets bolImp. Text that will not convert becomes 0 and
        ' does not exceed a positive balance.
        bolImp = (decImp > decSaldo)
    End Sub
    'Pago de múltiples documentos (opción 13): el importe se aplica en frmCxc_ConsultaDocs
    Private Sub Aplicar_PagoMultiple()
        ' moddecImp is shared with the parameters screen. Its value is kept here, replaced by the
        ' typed amount while frmCxc_ConsultaDocs is open, then restored.
        Dim decImpPrm As Decimal = moddecImp
        Try
            moddecImp = CDec(txtImp.Text)
        Catch ex As Exception
            moddecImp = 0
        End Try
        modClaveCli = txtCli.Text.Trim
        modNomCli = lblCli.Text.Trim
        modClaveGpo = ""
        ' modBanDoc is reset before the dialog, so only this dialog can set it again.
        ' Proceso_Grabar then reads it together with modDatDoc to save one movement per document
        ' paid.
        modBanDoc = False
        Dim frmD As New frmCxc_ConsultaDocs
        frmD.ShowDialog()
        ' moddecImp es también el importe de filtro de los parámetros.
        moddecImp = decImpPrm
        If modBanDoc = "True" Then
            txtDes.Text = modConcepto
        End If
        ' Save is enabled whether or not the dialog applied anything. For option 13,
        ' Grabar_Registro then blocks the save unless modDecFalta is zero.
        txtDes.Enabled = True
        Call ActivarInactivar_Grabar(True)
    End Sub
    'Registra el cargo (CxcDoc + CxcCdx) o el abono (CxcCdx) y, con interfase, su póliza
    Private Sub Proceso_Grabar()
        bolError = False
        ' Both dates travel as yyyyMMdd text. Day 5 of month 3 ends in "0305", a form that does
        ' not depend on the regional date format.
        strFechaG = Format(dtpFec.Value.Date, "yyyyMMdd")
        strFechaG2 = Format(dtpVen.Value.Date, "yyyyMMdd")
        Try
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0
        End Try
        Try
            decTca = CDec(txtTca.Text)
        Catch ex As Exception
            decTca = 1
        End Try
        If decTca = 0 Then decTca = 1
        ' The description is cut to its first 250 characters. Grabar_Cdx stores this strDes, and
        ' the journal line uses its first 150.
        strDes = Mid(txtDes.Text.Trim, 1, 250)
        strNum = cmbNum.SelectedItem

        ' Contabilidad del año del movimiento
        strCnnPol = ""
        If staCnx = "1" Then
            ' The journal goes to the accounting database of the movement's year. It can be the
            ' current year, or one or two years back when Load found that database reachable. Any
            ' other year leaves strCnnPol empty, and then no journal is made even with the
            ' interface on.
            intAno = dtpFec.Value.Year
            If intAno = Val(modAno) Then
                strCnnPol = modstrcnnBDCnt
            ElseIf intAno = Val(modAno) - 1 And bolCnxBDCntAnt1 Then
                strCnnPol = strcnnBDCnt1
            ElseIf intAno = Val(modAno) - 2 And bolCnxBDCntAnt2 Then
                strCnnPol = strCnnBDCnt2
            End If
        End If

        strClavePol = ""
        If strCnnPol <> "" Then
            ' Iva: capturado (opción 24) o el porcentaje de parámetros sobre el importe
            decIva = decImp * (modPiva / 100)
            If strNatu = "0" And Mid(modVecCxc, 24, 1) = "1" And txtIva.Text.Trim <> "" Then
                ' A captured VAT overrides the computed one only for a charge with option 24 and
                ' text in the box. Text that does not convert keeps the computed value.
                Try : decIva = CDec(txtIva.Text) : Catch ex As Exception : End Try
            End If
            strCon = Mid(strDes, 1, 150)
            ' The grid is rebuilt empty first, so Crear_PolizaContab adds this movement's lines to
            ' a fresh table.
            Call Carga_FormatoGrid2()
            Call Crear_PolizaContab()
            ' The journal key is taken before the CxC inserts because Grabar_Doc and Grabar_Cdx
            ' store strClavePol. lblTipPol holds modPolCar or modPolAbo, as set by
            ' txtTip_TextChanged.
            Call Folio_Poliza(lblTipPol.Text.Trim, dtpFec.Value)
        End If

        Try
            ' Every insert below runs on this one open connection. An exception in any of them
            ' stops the rest, sets bolError and ends the save before the journal is written.
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            Select Case strNatu
                Case "0"
                    ' A charge writes the document header to CxcDoc and its opening debit to
                    ' CxcCdx, with an empty bank. Both use strClave, document plus number.
                    Call Grabar_Doc(strClave, txtDoc.Text.Trim, strNum, txtCli.Text.Trim, lblCli.Text.Trim, decImp, txtTip.Text.Trim, "CXC")
                    Call Grabar_Cdx(strClave, txtDoc.Text.Trim, strNum, txtCli.Text.Trim, lblCli.Text.Trim, "0", decImp, 0, strFechaG2, "", txtTip.Text.Trim)
                Case "1"
                    If modBanDoc = "True" Then
                        ' Un movimiento por cada documento al que frmCxc_ConsultaDocs aplicó pago
                        For Each dr1 In modDatDoc.Rows
                            decPiv = 0
                            Try : decPiv = CDec(dr1("aPago")) : Catch ex As Exception : End Try
                            If decPiv > 0 Then
                                Call Grabar_Cdx(dr1("aCve").ToString.Trim, dr1("aDoc").ToString.Trim, dr1("aNum").ToString.Trim, txtCli.Text.Trim, lblCli.Text.Trim, "1", 0, decPiv, Format(CDate(dr1("aVen")), "yyyyMMdd"), txtBan.Text.Trim, txtTip.Text.Trim)
                            End If
                        Next
                    ElseIf Val(txtDoc.Text) = 0 Then
                        ' Pago no aplicado a documentos
                        Call Grabar_Cdx("Pago", "Pago", "00", txtCli.Text.Trim, lblCli.Text.Trim, "1", 0, decImp, strFechaG2, txtBan.Text.Trim, txtTip.Text.Trim)
                    Else
                        ' Single-document payment: the credit uses strClave, so Leer_InfoDoc
                        ' counts it among the document's payments from then on.
                        Call Grabar_Cdx(strClave, txtDoc.Text.Trim, strNum, txtCli.Text.Trim, lblCli.Text.Trim, "1", 0, decImp, strFechaG2, txtBan.Text.Trim, txtTip.Text.Trim)
                    End If
            End Select
        Catch ex As Exception
            bolError = True
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
        End Try
        ' After a failed CxC insert the journal is not saved, nothing is printed and the screen
        ' keeps its data, so the entry can be corrected and saved again.
        If bolError Then Exit Sub

        ' The journal is written only after every CxC insert succeeded. Its errors set bolErrorPol
        ' but do not undo the CxC rows.
        If strClavePol <> "" Then Call Grabar_poliza()
        ' La póliza queda para imprimirla aunque se limpie la pantalla.
        davCdxIns = davCdx2

        ' Datos del último movimiento para el recibo, la póliza y el recibo electrónico
        strNatX = strNatu
        decImpX = decImp
        strPolX = strClavePol
        modClaveCli = txtCli.Text.Trim
        modClaveNom = lblCli.Text.Trim
        ' After a payment over several documents modClaveNum is blanked, while modClaveDoc keeps
        ' whatever it held before.
        If modBanDoc <> "True" Then
            modClaveDoc = txtDoc.Text.Trim
            modClaveNum = strNum
        Else
            modClaveNum = ""
        End If
        ' Charges store 0 here, so a receipt printed for a charge would show a zero amount.
        modClaveAbo = IIf(strNatu = "1", decImp, 0)
        modClavePol = strClavePol
        modFecPol = dtpFec.Value.ToShortDateString
        mImp = decImp.ToString
        mDoc = txtDoc.Text.Trim
        bolStaImp = False
        ImprimirToolStripButton.Enabled = True

        ' The automatic steps run in this order: receipt (option 11), journal (option 10, only if
        ' one was made), then the invoicing program (option 29). bolSta False selects the branch
        ' that passes client, amount and invoice.
        If strNatu = "1" And Mid(modVecCxc, 11, 1) = "1" Then Call Imprime_Recibo()
        If strPolX <> "" And Mid(modVecCxc, 10, 1) = "1" Then Call Imprime_Poliza()
        If strNatu = "1" And Mid(modVecCxc, 29, 1) = "1" Then
            bolSta = False
            Call Ejecutar_Recibo()
        End If

        Beep()
        ' Finalizar_registro reads txtDoc, lblCli and strClavePol for the security log before it
        ' clears the screen, so it has to run last.
        Call Finalizar_registro()
    End Sub
    'Inserta el documento en CxcDoc (cnnBDCxcCdx abierta)
    Private Sub Grabar_Doc(ByVal strCve As String, ByVal strDocG As String, ByVal strNumG As String, ByVal strCliG As String, ByVal strNomG As String, ByVal decImpG As Decimal, ByVal strTipG As String, ByVal strErp As String)
        ' Expects cnnBDCxcCdx to be open already. @Fec uses strFechaG and @Lim uses decLimCre,
        ' both set by the caller before this runs: Proceso_Grabar, or Registrar_CreditosPos after
        ' Leer_Cliente.
        strDatos = "INSERT INTO CxcDoc (CxcDoc_Cve,CxcDoc_Doc,CxcDoc_Num,CxcDoc_Cli,CxcDoc_Nom,CxcDoc_Imp,CxcDoc_Lim," & _
                   "CxcDoc_Fec,CxcDoc_Ven,CxcDoc_Tca,CxcDoc_Tip,CxcDoc_Pol,CxcDoc_Erp,CxcDoc_Ref) VALUES " & _
                   "(@Cve,@Doc,@Num,@Cli,@Nom,@Imp,@Lim,@Fec,@Ven,@Tca,@Tip,@Pol,@Erp,@Ref)"
        cmdDatos = New SqlCommand(strDatos, cnnBDCxcCdx)
        cmdDatos.Parameters.AddWithValue("@Cve", strCve.Trim)
        cmdDatos.Parameters.AddWithValue("@Doc", strDocG)
        cmdDatos.Parameters.AddWithValue("@Num", strNumG)
        cmdDatos.Parameters.AddWithValue("@Cli", strCliG)
        cmdDatos.Parameters.AddWithValue("@Nom", strNomG)
        cmdDatos.Parameters.AddWithValue("@Imp", decImpG)
        cmdDatos.Parameters.AddWithValue("@Lim", decLimCre)
        cmdDatos.Parameters.AddWithValue("@Fec", strFechaG)
        cmdDatos.Parameters.AddWithValue("@Ven", strFechaG2)
        cmdDatos.Parameters.AddWithValue("@Tca", decTca)
        cmdDatos.Parameters.AddWithValue("@Tip", strTipG)
        cmdDatos.Parameters.AddWithValue("@Pol", strClavePol & "")
        cmdDatos.Parameters.AddWithValue("@Erp", strErp)
        cmdDatos.Parameters.AddWithValue("@Ref", 0)
        cmdDatos.ExecuteNonQuery()
        cmdDatos.Dispose()
    End Sub
    'Inserta el movimiento en CxcCdx (cnnBDCxcCdx abierta)
    Private Sub Grabar_Cdx(ByVal strCve As String, ByVal strDocG As String, ByVal strNumG As String, ByVal strCliG As String, ByVal strNomG As String, ByVal strNatG As String, ByVal decDebG As Decimal, ByVal decHabG As Decimal, ByVal strVenG As String, ByVal strBanG As String, ByVal strTipG As String)
        ' Each movement stores one side: charges fill @Deb with 0 in @Hab, payments the reverse.
        ' Leer_InfoDoc and Exhibe_Saldos2 rely on this to add up payments and balances.
        strDatos = "INSERT INTO CxcCdx (CxcCdx_Cve,CxcCdx_Doc,CxcCdx_Num,CxcCdx_Cli,CxcCdx_Nom,CxcCdx_Nat,CxcCdx_Deb,CxcCdx_Hab," & _
                   "CxcCdx_Fec,CxcCdx_Ven,CxcCdx_Des,CxcCdx_Tca,CxcCdx_Tip,CxcCdx_Pol,CxcCdx_Ban,CxcCdx_Fol) VALUES " & _
                   "(@Cve,@Doc,@Num,@Cli,@Nom,@Nat,@Deb,@Hab,@Fec,@Ven,@Des,@Tca,@Tip,@Pol,@Ban,@Fol)"
        cmdDatos = New SqlCommand(strDatos, cnnBDCxcCdx)
        cmdDatos.Parameters.AddWithValue("@Cve", strCve.Trim)
        cmdDatos.Parameters.AddWithValue("@Doc", strDocG)
        cmdDatos.Parameters.AddWithValue("@Num", strNumG)
        cmdDatos.Parameters.AddWithValue("@Cli", strCliG)
        cmdDatos.Parameters.AddWithValue("@Nom", strNomG)
        cmdDatos.Parameters.AddWithValue("@Nat", strNatG)
        cmdDatos.Parameters.AddWithValue("@Deb", decDebG)
        cmdDatos.Parameters.AddWithValue("@Hab", decHabG)
        cmdDatos.Parameters.AddWithValue("@Fec", strFechaG)
        cmdDatos.Parameters.AddWithValue("@Ven", strVenG)
        ' The description comes from the shared strDes, not from a parameter, so the caller must
        ' set strDes first.
        cmdDatos.Parameters.AddWithValue("@Des", strDes & "")
        cmdDatos.Parameters.AddWithValue("@Tca", decTca)
        cmdDatos.Parameters.AddWithValue("@Tip", strTipG)
        cmdDatos.Parameters.AddWithValue("@Pol", strClavePol & "")
        cmdDatos.Parameters.AddWithValue("@Ban", strBanG)
        cmdDatos.Parameters.AddWithValue("@Fol", 0)
        cmdDatos.ExecuteNonQuery()
        cmdDatos.Dispose()
    End Sub
#End Region

#Region "Póliza contable"
    'Tabla de la póliza (tabCdx2, el estilo del grid grdCdx2)
    Private Sub Carga_FormatoGrid2()
        ' The new DataSet and view replace the old ones. Views saved elsewhere, such as davCdxIns,
        ' keep their rows, and the grid is rebound to the new empty table.
        dasCdx2 = New DataSet
        datCdx = New DataTable("tabCdx2")
        datCdx.Columns.Add("aCta", GetType(String))
        datCdx.Columns.Add("aNom", GetType(String))
        datCdx.Columns.Add("aDes", GetType(String))
        datCdx.Columns.Add("aRef", GetType(String))
        datCdx.Columns.Add("aDeb", GetType(Decimal))
        datCdx.Columns.Add("aHab", GetType(Decimal))
        dasCdx2.Tables.Add(datCdx)
        davCdx2 = dasCdx2.Tables("tabCdx2").DefaultView
        grdCdx2.DataSource = davCdx2
        lblReg2.Text = ""
        lblDebe.Text = ""
        lblHaber.Text = ""
    End Sub
    ''' <summary>
    ''' As frmCxc_ManModCdx builds it. Charge: client debit for the amount, VAT credit (decIva) and
    ''' the type's account credited with the rest. Payment: bank (or advances with chkAnt) debit and
    ''' client credit.
    ''' </summary>
    Private Sub Crear_PolizaContab()
        bolNuevoCdx = True
        modConcContab = ""
        strRef = ""
        decDif = 0
        Select Case strNatu
            Case "0"                        '0=cargo; 1=abono
                strCta = strCtaCli
                strNom = strNomCli
                decDeb = decImp
                decCgo = decDeb
                decHab = 0
                Call Registra_EnGrid2()
                strCta = modCtaIva
                strNom = modNomCtaIva
                decDeb = 0
                decHab = decIva
                Call Registra_EnGrid2()
                strCta = strCtaContabTip
                strNom = strNomCtaContabTip
                decDeb = 0
                ' The type's account gets the rest: 11,600.00 charged with 1,856.00 VAT gives
                ' 9,744.00. Debits and credits then both total 11,600.00.
                decVta = decCgo - decIva
                decHab = decVta
                Call Registra_EnGrid2()
            Case "1"
                ' A payment marked as an advance debits modCtaAnt instead of the bank's account.
                ' The client account is credited the same amount either way.
                If chkAnt.Checked Then
                    strCta = modCtaAnt
                    strNom = modNomCtaAnt
                Else
                    strCta = strCtaContab
                    strNom = lblNombreBanco.Text.Trim & ", CTA " & lblCuentaBanco.Text.Trim
                End If
                decDeb = decImp
                decHab = 0
                Call Registra_EnGrid2()
                strCta = strCtaCli
                strNom = strNomCli
                decDeb = 0
                decHab = decImp
                Call Registra_EnGrid2()
        End Select
        Call Calcula_total2()
    End Sub
    Private Sub Registra_EnGrid2()
        Try
            Dim drwDatosRow As DataRowView
            ' AddNew and EndEdit commit the row to the DataTable behind davCdx2. Appending ""
            ' keeps Trim from failing on fields that were never set.
            drwDatosRow = davCdx2.AddNew
            drwDatosRow.BeginEdit()
            drwDatosRow("aCta") = (strCta & "").Trim
            drwDatosRow("aNom") = (strNom & "").Trim
            drwDatosRow("aDes") = (strCon & "").Trim
            drwDatosRow("aDeb") = decDeb
            drwDatosRow("aHab") = decHab
            drwDatosRow("aRef") = (strRef & "").Trim
            drwDatosRow.EndEdit()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        bolNuevoCdx = True
    End Sub
    Private Sub Calcula_total2()
        decDebe = 0 : decHaber = 0
        ' Adds up every row of the current view. A journal built by Crear_PolizaContab shows equal
        ' totals, e.g. 11,600.00 on both sides.
        For intI = 0 To davCdx2.Count - 1
            decDebe = decDebe + davCdx2.Item(intI)("aDeb")
            decHaber = decHaber + davCdx2.Item(intI)("aHab")
        Next
        lblReg2.Text = davCdx2.Count.ToString
        lblDebe.Text = Format(decDebe, "#,##0.00")
        lblHaber.Text = Format(decHaber, "#,##0.00")
    End Sub
    ''' <summary>
    ''' Next journal key in strCnnPol: type (2) + month (2) + folio (6), e.g. "PI03000042". The
    ''' folio follows the highest key of that type and month in CntPol.
    ''' </summary>
    Private Sub Folio_Poliza(ByVal strTipoPol As String, ByVal datFecPol As Date)
        ' Month 3 gives "03", so type "PI" gives the prefix "PI03". The query compares the first
        ' four characters of each key, so the prefix is expected to be a two-character type plus
        ' the month.
        Dim strPre As String = strTipoPol & Format(datFecPol.Month, "00")
        intFolio = 0
        Try
            cnnBDCntfolio.ConnectionString = strCnnPol
            cnnBDCntfolio.Open()
            cmdFolio = New SqlCommand("SELECT MAX(CntPol_Clave) FROM CntPol WHERE SUBSTRING(CntPol_Clave, 1, 4) = @Pre", cnnBDCntfolio)
            cmdFolio.Parameters.AddWithValue("@Pre", strPre)
            Dim objFol As Object = cmdFolio.ExecuteScalar
            ' Six-digit zero padding keeps text order and number order the same, so MAX finds the
            ' last folio. "PI03000041" gives Val("000041") = 41, and the next key is "PI03000042".
            ' With no row, or when the query fails, intFolio stays 0 and the folio becomes
            ' "000001".
            If Not IsDBNull(objFol) And Not objFol Is Nothing Then intFolio = Val(Mid(objFol.ToString.Trim, 5))
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdFolio.Dispose()
            cnnBDCntfolio.Close()
            cnnBDCntfolio.Dispose()
        End Try
        intFolio = intFolio + 1
        strFolio = StrDup(6 - Len(intFolio.ToString), "0") & intFolio.ToString
        strClavePol = strPre & strFolio
    End Sub
    'Graba la póliza: encabezado en CntPol y las partidas de davCdx2 en CntCdx
    Private Sub Grabar_poliza()
        bolErrorPol = False
        Try
            cnnBDCntCdx.ConnectionString = strCnnPol
            cnnBDCntCdx.Open()
            ' The header is dated with strFechaG, which the caller must set first. Proceso_Grabar
            ' uses the movement date; Registrar_CreditosPos uses each credit's date, or today for
            ' a single combined journal.
            strPol = "INSERT INTO CntPol (CntPol_Clave,CntPol_Fec) VALUES (@Clave,@Fec)"
            cmdDatos = New SqlCommand(strPol, cnnBDCntCdx)
            cmdDatos.Parameters.AddWithValue("@Clave", strClavePol)
            cmdDatos.Parameters.AddWithValue("@Fec", strFechaG)
            cmdDatos.ExecuteNonQuery()
            cmdDatos.Dispose()
            For intI = 0 To davCdx2.Count - 1
                strPol = "INSERT INTO CntCdx (CntCdx_Clave,CntCdx_Cta,CntCdx_Nom,CntCdx_Des,CntCdx_Ref,CntCdx_Deb,CntCdx_Hab) VALUES (@Clave,@aCta,@aNom,@aDes,@aRef,@aDeb,@aHab)"
                cmdDatos = New SqlCommand(strPol, cnnBDCntCdx)
                cmdDatos.Parameters.AddWithValue("@Clave", strClavePol)
                ' Text values are cut to 19, 100, 150 and 8 characters before insert, so longer
                ' account names or descriptions are truncated instead of rejected.
                cmdDatos.Parameters.AddWithValue("@aCta", Mid(davCdx2.Item(intI)("aCta").ToString, 1, 19))
                cmdDatos.Parameters.AddWithValue("@aNom", Mid(davCdx2.Item(intI)("aNom").ToString, 1, 100))
                cmdDatos.Parameters.AddWithValue("@aDes", Mid(davCdx2.Item(intI)("aDes").ToString, 1, 150))
                cmdDatos.Parameters.AddWithValue("@aRef", Mid(davCdx2.Item(intI)("aRef").ToString, 1, 8))
                cmdDatos.Parameters.AddWithValue("@aDeb", CDec(davCdx2.Item(intI)("aDeb")))
                cmdDatos.Parameters.AddWithValue("@aHab", CDec(davCdx2.Item(intI)("aHab")))
                cmdDatos.ExecuteNonQuery()
                cmdDatos.Dispose()
            Next
        Catch ex As Exception
            bolErrorPol = True
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCntCdx.Close()
            cnnBDCntCdx.Dispose()
        End Try
    End Sub
#End Region

#Region "Impresión"
    'Recibo del último abono registrado (modRep 25), con el importe en letra
    Private Sub Imprime_Recibo()
        ' modClaveAbo is 0 after a charge. Option 14 sets the currency code to "D", otherwise "P",
        ' before the amount is turned into words.
        claImpTxt.Clase_DblImporte = CDbl(modClaveAbo)
        claImpTxt.Clase_StrImporte = ""
        If Mid(modVecCxc, 14, 1) = "1" Then
            claImpTxt.Clase_StrMoneda = "D"
        Else
            claImpTxt.Clase_StrMoneda = "P"
        End If
        claImpTxt.Clase_ConvierteImporteAtexto()
        modImptxt = claImpTxt.Clase_StrImporte
        modImpTexto = modImptxt
        mintRep = 0
        ' modRep tells frmCxc_ImpReportes which report to show. The amount in words reaches it
        ' through modImpTexto.
        modRep = 25
        Dim frmR As New frmCxc_ImpReportes
        frmR.ShowDialog()
    End Sub
    'Póliza del último movimiento registrado (modRep 47)
    Private Sub Imprime_Poliza()
        ' The report reads the view saved after the last save, not the grid, which has already
        ' been cleared.
        modDataView = davCdxIns
        modClavePol = strPolX
        modFecImp = Today.ToShortDateString
        modFecSta = ""
        modRep = 47
        Dim frmR As New frmCxc_ImpReportes
        frmR.ShowDialog()
    End Sub
#End Region

#Region "Transferir y créditos Pos"
    ''' <summary>
    ''' Brings the previous year's CxcCdx movements (BDCxc of modAno - 1) into this year, as the
    ''' hidden Button1 of frmCxc_ManCieAnu does: every movement is inserted as a new row.
    ''' </summary>
    Private Sub Transferir_Movimientos()
        Dim strAnoPasado As String = Format(Val(modAno) - 1, "0000")
        ' Keeps the first 13 characters of modstrBDCxc and appends the previous year padded to
        ' four digits. This matches only when the current name ends with its year right after
        ' those 13 characters.
        Dim strBDAnoPasado As String = Mid(modstrBDCxc, 1, 13) & strAnoPasado
        Dim intKont As Integer = 0
        ' The default button is No, so pressing Enter at the prompt cancels the transfer.
        Respuesta = MessageBox.Show("Desea transferir los movimientos de " & strBDAnoPasado & "?", "Confirmar proceso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If Respuesta <> vbYes Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Try
            dasCdx3 = New DataSet
            cnnBDCxcAnt.ConnectionString = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & strBDAnoPasado & ";POOLING=FALSE"
            cnnBDCxcAnt.Open()
            dapCdx3 = New SqlDataAdapter("SELECT * FROM CxcCdx", cnnBDCxcAnt)
            dapCdx3.Fill(dasCdx3, "tabMovAnt")
            datCdx3 = dasCdx3.Tables("tabMovAnt")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The Finally block still closes the earlier-year connection after this Exit Sub.
            Exit Sub
        Finally
            cnnBDCxcAnt.Close()
            cnnBDCxcAnt.Dispose()
        End Try
        Try
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            ' Nothing here checks for rows already present, so each run inserts the full set
            ' again. An error stops the loop, and intKont counts only the rows inserted before it.
            For Each dr1 In datCdx3.Rows
                strDatos = "INSERT INTO CxcCdx (CxcCdx_Cve,CxcCdx_Doc,CxcCdx_Num,CxcCdx_Cli,CxcCdx_Nom,CxcCdx_Nat,CxcCdx_Deb,CxcCdx_Hab," & _
                           "CxcCdx_Fec,CxcCdx_Ven,CxcCdx_Des,CxcCdx_Tca,CxcCdx_Tip,CxcCdx_Pol,CxcCdx_Ban,CxcCdx_Fol) VALUES " & _
                           "(@Cve,@Doc,@Num,@Cli,@Nom,@Nat,@Deb,@Hab,@Fec,@Ven,@Des,@Tca,@Tip,@Pol,@Ban,@Fol)"
                cmdDatos = New SqlCommand(strDatos, cnnBDCxcCdx)
                For Each strCdx3 In New String() {"Cve", "Doc", "Num", "Cli", "Nom", "Nat", "Des", "Tip", "Pol", "Ban"}
                    cmdDatos.Parameters.AddWithValue("@" & strCdx3, dr1("CxcCdx_" & strCdx3).ToString.Trim)
                Next
                cmdDatos.Parameters.AddWithValue("@Deb", CDec(dr1("CxcCdx_Deb")))
                cmdDatos.Parameters.AddWithValue("@Hab", CDec(dr1("CxcCdx_Hab")))
                cmdDatos.Parameters.AddWithValue("@Fec", Format(CDate(dr1("CxcCdx_Fec")), "yyyyMMdd"))
                cmdDatos.Parameters.AddWithValue("@Ven", Format(CDate(dr1("CxcCdx_Ven")), "yyyyMMdd"))
                ' A rate that will not convert becomes 0 here, unlike the entry screen, which uses
                ' 1.
                Try : decTc = CDec(dr1("CxcCdx_Tca")) : Catch ex As Exception : decTc = 0 : End Try
                cmdDatos.Parameters.AddWithValue("@Tca", decTc)
                cmdDatos.Parameters.AddWithValue("@Fol", 0)
                cmdDatos.ExecuteNonQuery()
                cmdDatos.Dispose()
                intKont += 1
            Next
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
        End Try
        Cursor.Current = Cursors.Default
        strTipo = "P"
        strActividad = "Proceso: Transferir movimientos de " & strBDAnoPasado & ", " & intKont.ToString & " movimientos."
        Call Registra_seguridad()
        MessageBox.Show("Se transfirieron " & intKont.ToString & " movimientos de " & strBDAnoPasado & ".", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>The name of the account in CntCat ("" when it does not exist).</summary>
    Private Function Nombre_Cuenta(ByVal strCta As String) As String
        Nombre_Cuenta = ""
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            cmdCnt = New SqlCommand("SELECT CntCat_Nombre FROM CntCat WHERE CntCat_Clave = @Cve", cnnBDCnt)
            cmdCnt.Parameters.AddWithValue("@Cve", strCta)
            ' Convert.ToString gives "" for both Nothing (no row) and DBNull, so a missing account
            ' yields "" after Trim.
            Nombre_Cuenta = Convert.ToString(cmdCnt.ExecuteScalar).Trim
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCnt.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Registers the point-of-sale credits of vwCre (CxcCre) not yet in CxcDoc as charges of origin
    ''' PDV, as frmCxc_ManParametros registers invoices. CxcPrm options: 21 registers every ticket
    ''' (amount aCgo when it has no credit), otherwise only credits (aCre); 18 creates no journal;
    ''' 19 creates one journal for all of them.
    ''' </summary>
    Private Sub Registrar_CreditosPos()
        Dim datCre As New DataTable
        Dim intKont As Integer = 0
        ' A journal is made only with the interface on and option 18 off. Option 19 then decides
        ' between one journal for the whole run and one per credit.
        Dim bolPol As Boolean = (staCnx = "1" And Mid(modVecCxc, 18, 1) <> "1")
        Dim bolUnaPol As Boolean = (Mid(modVecCxc, 19, 1) = "1")
        Dim strCtaTip As String = "", strNomTip As String = ""
        Respuesta = MessageBox.Show("Este proceso:" & vbCr & "1. Lee los créditos del punto de venta (CxcCre)." & vbCr & _
                                    "     a. El cliente debe existir en CxC." & vbCr & "     b. El importe debe ser mayor de 0." & vbCr & _
                                    "2. Registra el documento en CXC si no existe." & vbCr & "     PDV -> CXC" & vbCr & vbCr & "Confirmar...", _
                                    "Status", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If Respuesta <> vbYes Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' "001" stays the type when CxcTip has no type of nature 0. Otherwise the lowest key of
        ' nature 0 is used.
        strTipoMov = "001"
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            dapCdx = New SqlDataAdapter("SELECT * FROM vwCre ORDER BY aFol", cnnBDCxc)
            dapCdx.Fill(datCre)
            ' Tipo de cargo: el primero de naturaleza 0
            cmdDatos = New SqlCommand("SELECT CxcTip_Tip, CxcTip_Des, CxcTip_Cta, CxcTip_CtaNom FROM CxcTip WHERE CxcTip_Nat = @Nat ORDER BY CxcTip_Tip", cnnBDCxc)
            cmdDatos.Parameters.AddWithValue("@Nat", "0")
            darTip = cmdDatos.ExecuteReader
            If darTip.Read Then
                strTipoMov = darTip(0).ToString.Trim
                strCtaTip = darTip(2).ToString.Trim
                strNomTip = darTip(3).ToString.Trim
            End If
            darTip.Close()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

        ' Nature is forced to charge so Crear_PolizaContab builds charge lines. Every journal of
        ' this process goes to the current-year database, whatever the credit date.
        strNatu = "0"
        strCnnPol = modstrcnnBDCnt
        strClavePol = ""
        If bolPol Then Call Carga_FormatoGrid2()
        ' In single-journal mode the key is taken once, from today's month, before any credit is
        ' read.
        If bolPol And bolUnaPol Then Call Folio_Poliza(modPolCar, Today.Date)
        For Each dr1 In datCre.Rows
            decImp = 0
            Try : decImp = CDec(dr1("aCre")) : Catch ex As Exception : End Try
            ' The credit amount comes first. Only with option 21 does a ticket without credit fall
            ' back to its charge amount, and anything still zero or negative is skipped.
            If decImp <= 0 And Mid(modVecCxc, 21, 1) = "1" Then
                Try : decImp = CDec(dr1("aCgo")) : Catch ex As Exception : End Try
            End If
            If decImp <= 0 Then Continue For
            strCveCli = dr1("aCli").ToString.Trim
            Call Leer_Cliente(strCveCli)
            ' Leer_Cliente also sets intDias, decLimCre and lblCli, which the due date and
            ' Grabar_Doc use below.
            If Not bolExisteCli Then Continue For
            strDoc = dr1("aFol").ToString.Trim
            ' Folio 4512 becomes key "451201". A key already in CxcDoc is skipped, so running the
            ' process again does not register a credit twice.
            strClave = strDoc & "01"
            Try
                cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
                cnnBDCxcCdx.Open()
                cmdDatos = New SqlCommand("SELECT COUNT(*) FROM CxcDoc WHERE CxcDoc_Cve = @Cve", cnnBDCxcCdx)
                cmdDatos.Parameters.AddWithValue("@Cve", strClave)
                intReg = CInt(cmdDatos.ExecuteScalar)
                cmdDatos.Dispose()
                If intReg = 0 Then
                    Try : datAnoDoc = CDate(dr1("aFec")) : Catch ex As Exception : datAnoDoc = Today.Date : End Try
                    strFechaG = Format(datAnoDoc, "yyyyMMdd")
                    ' The due date is the credit's date plus the client's credit days, e.g. 30
                    ' days later. A date that will not convert uses today.
                    strFechaG2 = Format(datAnoDoc.AddDays(intDias), "yyyyMMdd")
                    strDes = "Fol:" & strDoc & "   Cta:" & dr1("aCta").ToString.Trim & "   Suc:" & dr1("aReg").ToString.Trim & "   Loc:" & dr1("aLoc").ToString.Trim
                    decTca = 1
                    If bolPol And Not bolUnaPol Then
                        ' In per-credit mode each credit gets a fresh grid and its own key from
                        ' its own month.
                        Call Carga_FormatoGrid2()
                        Call Folio_Poliza(modPolCar, datAnoDoc)
                    End If
                    Call Grabar_Doc(strClave, strDoc, "01", strCveCli, lblCli.Text.Trim, decImp, strTipoMov, "PDV")
                    Call Grabar_Cdx(strClave, strDoc, "01", strCveCli, lblCli.Text.Trim, "0", decImp, 0, strFechaG2, "", strTipoMov)
                    intKont += 1
                    If bolPol Then
                        ' VAT always uses modPiva here. The captured VAT of option 24 does not
                        ' apply to these credits.
                        decIva = decImp * (modPiva / 100)
                        strCon = strDes
                        ' Cada crédito parte de la cuenta del tipo de cargo; si trae la suya, con su nombre.
                        strCtaContabTip = strCtaTip
                        strNomCtaContabTip = strNomTip
                        If dr1("aCnt").ToString.Trim <> "" Then
                            strCtaContabTip = dr1("aCnt").ToString.Trim
                            strNomCtaContabTip = Nombre_Cuenta(strCtaContabTip)
                        End If
                        ' In single-journal mode the grid is not reset, so every registered credit
                        ' adds three lines to the same journal: four credits give twelve lines
                        ' under one key.
                        Call Crear_PolizaContab()
                        If Not bolUnaPol Then Call Grabar_poliza()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error al actualizar datos:" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cmdDatos.Dispose()
                cnnBDCxcCdx.Close()
                cnnBDCxcCdx.Dispose()
            End Try
        Next
        ' The shared journal is saved only if at least one credit was registered, and it is dated
        ' today.
        If bolPol And bolUnaPol And intKont > 0 Then
            strFechaG = Format(Today.Date, "yyyyMMdd")
            Call Grabar_poliza()
        End If
        Cursor.Current = Cursors.Default
        strTipo = "P"
        strActividad = "Proceso: Registrar créditos Pos, " & intKont.ToString & " documentos."
        Call Registra_seguridad()
        ' Clears the screen, since the loop overwrote lblCli and the client fields with the last
        ' credit read.
        Call Inicializar_Campos()
        txtCli.Enabled = True
        txtCli.Focus()
        MessageBox.Show("Se registraron " & intKont.ToString & " créditos Pos.", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Eventos"
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        ' Discards any entry in progress and returns to client selection, the same end state as
        ' after a save.
        Call Inicializar_Campos()
        NuevoToolStripButton.Enabled = False
        txtCli.Enabled = True
        txtCli.Focus()
    End Sub
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Grabar_Registro runs every validation before Proceso_Grabar writes anything.
        Call Grabar_Registro()
        Cursor.Current = Cursors.Default
    End Sub
    'Recibo del último abono y, con interfase, su póliza
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        ' bolStaImp is set True when a save starts and False when Proceso_Grabar returns, so there
        ' is nothing to print before the first save.
        If bolStaImp Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Payments print a receipt. A charge without a journal only gets the message. Any
            ' movement with a journal key also prints its journal.
            If strNatX = "1" Then
                Call Imprime_Recibo()
            ElseIf strPolX = "" Then
                MessageBox.Show("Sólo se imprimen recibos para abonos." & vbCr & "El último movimiento es un cargo...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If strPolX <> "" Then Call Imprime_Poliza()
            strTipo = "R"
            strActividad = "Reporte: Movimiento " & modClaveDoc & " " & modClaveCli & " " & modClaveNom & " " & strPolX
            Call Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub TransferirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferirToolStripButton.Click
        Call Transferir_Movimientos()
    End Sub
    'Recibo electrónico de pago del último abono, en el sistema de facturación
    Private Sub LimpiaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimpiaToolStripButton1.Click
        ' Uses mCli, mImp and mRef or mDoc from the last movement read or saved. The button is
        ' enabled only when position 29 of modVecCxc is "1".
        bolSta = False
        Call Ejecutar_Recibo()
    End Sub
    Private Sub ConsultarFolioFiscalUUIDCFDIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarFolioFiscalUUIDCFDIToolStripMenuItem.Click
        ' True selects the branch that starts the program with only its mode argument. It is set
        ' back to False so later calls take the default branch.
        bolSta = True
        Call Ejecutar_Recibo()
        bolSta = False
    End Sub
    Private Sub mnuConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConCli.Click
        Dim oFrmDist As New frmCxc_ConsultaClientes
        oFrmDist.ShowDialog()
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            ' Setting the text raises txtCli_TextChanged, which looks up the client once the key
            ' fills MaxLength. An empty modClaveCli after the dialog only returns focus.
            txtCli.Text = modClaveCli
        End If
    End Sub
    Private Sub mnuAltCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltCli.Click
        Dim oFrmDist As New frmCxc_AltaClientes
        oFrmDist.ShowDialog()
        txtCli.Focus()
    End Sub
    Private Sub mnuRegCrePos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegCrePos.Click
        Call Registrar_CreditosPos()
    End Sub
    Private Sub mniConBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConBan.Click
        Dim F As New frmCxc_ConsultarBancos
        F.ShowDialog()
        If modClaveBan = "" Then
            txtBan.Focus()
        Else
            ' Setting the text raises txtBan_TextChanged, which looks up the bank when the key is
            ' full length.
            txtBan.Text = modClaveBan
        End If
    End Sub
    Private Sub mniAltBanl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniAltBanl.Click
        Dim F As New frmCxc_AltaBancos
        F.ShowDialog()
        txtBan.Focus()
    End Sub
    Private Sub txtBan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBan.TextChanged
        ' The lookup runs only at full length and only with the interface on, because banks are
        ' read from the accounting database. When the bank is not found, Leer_Banco has already
        ' cleared strCtaContab.
        If Len(txtBan.Text) = txtBan.MaxLength Then
            ' El banco está en contabilidad: sólo se consulta con interfase.
            If staCnx = "1" Then
                Call Leer_Banco()
                If bolExisteBan Then
                    ErrorProv.SetError(txtBan, "")
                    Call Exhibe_Saldo()
                Else
                    Beep()
                    ErrorProv.SetError(txtBan, "No existe el banco")
                    lblNombreBanco.Text = ""
                    lblSucursalBanco.Text = ""
                    lblCuentaBanco.Text = ""
                    lblCtaContab.Text = ""
                    lblSaldo.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub txtBan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBan.KeyDown
        ' Padding to full length fires TextChanged and the lookup. Focus moves to the document
        ' even when the box is empty.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtBan.Text) Then
                ' Pads the bank to two digits, e.g. "1" becomes "01".
                txtBan.Text = StrDup(2 - Len(txtBan.Text), "0") & txtBan.Text
            End If
            txtDoc.Focus()
        End If
    End Sub
    Private Sub txtBan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBan.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Text that will not convert becomes 0.00. "1250.5" is shown as "1,250.50".
            Try
                decImp = CDec(txtImp.Text)
            Catch ex As Exception
                decImp = 0
            End Try
            txtImp.Text = Format(decImp, "#,##0.00")
            ' For a payment with option 13, every Enter here opens the multi-document dialog again
            ' with the amount just typed.
            If strNatu = "1" And Mid(modVecCxc, 13, 1) = "1" Then
                Call Aplicar_PagoMultiple()
            End If
            ' The VAT box takes focus only when option 24 shows it and the entry is a charge,
            ' which is when Exhibe_InfoDoc enables it.
            If txtIva.Visible And txtIva.Enabled Then
                txtIva.Focus()
            Else
                txtDes.Focus()
            End If
        End If
    End Sub
    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Besides digits, this box accepts "." and "-", so a negative amount can be typed.
        ' ValidaCampos only rejects zero.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIva.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Only the display is formatted here. Proceso_Grabar reads txtIva.Text again and
                ' does not use decIvaX.
                decIvaX = CDec(txtIva.Text)
            Catch ex As Exception
                decIvaX = 0
            End Try
            txtIva.Text = Format(decIvaX, "#,##0.00")
            txtDes.Focus()
        End If
    End Sub
    Private Sub txtIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIva.KeyPress
        ' The VAT box accepts the same keys as the amount box, including "." and "-".
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub
#End Region

End Class
End Namespace
