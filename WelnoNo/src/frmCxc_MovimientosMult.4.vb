' Supports a receivables capture form: it loads an empty ledger grid source, checks the captured
' fields, and looks up client, movement type, nature and city records by key to fill labels and
' account fields. It also sets the allowed date range, resets and toggles the controls, and builds
' balanced debit/credit rows into davCdx2. Each lookup opens its own connection, runs a reader,
' takes only the first row, sets an existence flag and closes everything in Finally. Leer_Cli
' calls Leer_Ciudad after setting strCiu, and Leer_Tip calls Leer_Nat after setting strNatu.
' Crear_PolizaContab depends on the account fields those lookups leave behind, and each row it
' adds goes through Registra_EnGrid2.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_MovimientosMult
    Inherits System.Windows.Forms.Form

    Private Sub Carga_FormatoCdx()
        'Para que carguen datos abrir la conexión
        strClave = StrDup(18, "0")
        Try
            ' Clearing first keeps repeated calls from piling up rows in "tblCdx", because Fill
            ' appends to an existing table.
            dasCdx.Clear()
            ' The connection string is set again on every call because the same connection object
            ' is closed and disposed in Finally, and disposing a SqlConnection clears its
            ' connection string.
            cnnBDOpeCdx.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCdx.Open()
            strCdx = "SELECT * FROM vwMov WHERE aCve  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDOpeCdx)
            ' Fill creates "tblCdx" with the view's columns even when no row matches, so the grid
            ' gets its schema.
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
            ' davCdx is the table's default view, so rows edited through it change the dasCdx
            ' table directly.
            davCdx = dasCdx.Tables("tblCdx").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDOpeCdx.Close()
            cnnBDOpeCdx.Dispose()
        End Try
    End Sub
    'Módulo para validar los datos
    Private Function ValidaCampos() As Boolean
        ' Validación de controles
        ' 1-> Valida campos obligatorios de captura

        If Len(txtDoc.Text) = 0 Then
            ' Checks run in order (document, client, amount) and stop at the first failure,
            ' marking that control and moving focus to it.
            Beep()
            ErrorProv.SetError(txtDoc, "Este campo requiere información")
            txtDoc.Focus()
            Return False
        Else
            ErrorProv.SetError(txtDoc, "")
        End If
        ' Leer_Cli queries again with the current txtCli text and, as a side effect, refreshes the
        ' client labels and account fields used later.
        Leer_Cli()
        If bolExisteCli = False Then
            Beep()
            ErrorProv.SetError(txtCli, "No existe el cliente")
            txtCli.Focus()
            Return False
        Else
            ErrorProv.SetError(txtCli, "")
        End If
        ' Val reads only the leading number, so "abc" gives 0 and fails here, while "12abc" gives
        ' 12 and passes.
        If Val(txtImp.Text) = 0 Then
            Beep()
            ErrorProv.SetError(txtImp, "Este campo debe ser diferente de cero")
            txtImp.Focus()
            Return False
        Else
            ErrorProv.SetError(txtImp, "")
        End If
        Return True
    End Function
    'Módulo para leer tabla CxcDoc
    Private Sub Leer_Doc()
        ' strDoc must already hold the full query before this runs. Only whether a row exists is
        ' recorded in bolExisteDoc; no columns are read.
        Try
            bolExisteDoc = False
            cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
            cnnBDCxcDoc.Open()
            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc)
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxcDoc)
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
            dapDoc.Dispose()
            If darDoc IsNot Nothing Then darDoc.Close()
            cnnBDCxcDoc.Close()
            cnnBDCxcDoc.Dispose()
        End Try
    End Sub
    'Módulo para leer tabla OpeCli
    Private Sub Leer_Cli()
        Try
            ' The flag and day count are reset first, so a failed or empty lookup leaves
            ' bolExisteCli False and intDias 0.
            bolExisteCli = False
            intDias = 0
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            ' A blank client box becomes "= NULL", which matches no row under standard SQL null
            ' comparison, so bolExisteCli stays False. Labels and account fields are not cleared
            ' and keep their previous values when no row is found.
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(txtCli.Text)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows = True Then
                If darCli.Read Then
                    ' Columns are read by position, so OpeCli's column order matters. Each read
                    ' has its own Try, so a NULL or a type mismatch yields a blank or zero for
                    ' that field without abandoning the rest.
                    Try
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
                    ' strCiu must be set before this call because Leer_Ciudad builds its query
                    ' from it.
                    Leer_Ciudad()                               'Carga descripción de la ciudad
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
                        ' The string "0" is converted implicitly to the decimal 0.
                        decLimCre = "0"
                    End Try
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdCli IsNot Nothing Then cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub
    'Obtiene cuenta contable a partir de la clave del tipo
    Private Sub Leer_Tip()
        Try
            ' Unlike the client fields, missing type fields default to "0" rather than empty text,
            ' so a type with no nature is treated as a charge.
            bolExisteTip = False
            cnnBDCxcTip.ConnectionString = modstrcnnBDCxc
            cnnBDCxcTip.Open()
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Tip = " & PreparaStr(txtTip.Text)
            cmdTip = New SqlCommand(strTip, cnnBDCxcTip)
            dapTip.SelectCommand = New SqlCommand(strTip, cnnBDCxcTip)
            darTip = cmdTip.ExecuteReader
            If darTip.HasRows = True Then
                If darTip.Read Then
                    Try
                        lblTip.Text = darTip.GetString(1).Trim
                    Catch exN As Exception
                        lblTip.Text = ""
                    End Try
                    Try
                        strNatu = darTip.GetString(2).Trim       '"0"= Cargo;"1"=Abono
                    Catch exN As Exception
                        strNatu = "0"          'Si no tiene naturaleza asignada
                    End Try
                    ' Leer_Nat reads strNatu, so it must run after the nature column has been read
                    ' or defaulted.
                    Leer_Nat()                         'Carga descripción de la naturaleza
                    Try
                        strCtaContabTip = darTip.GetString(6).Trim
                    Catch exN As Exception
                        strCtaContabTip = "0"          'si no tiene cuenta contable asignada
                    End Try
                    Try
                        strNomCtaContabTip = darTip.GetString(7).Trim
                    Catch exN As Exception
                        strNomCtaContabTip = "0"          'si no tiene cuenta contable asignada
                    End Try
                    Try
                        strCtaCompTip = darTip.GetString(8).Trim
                    Catch exN As Exception
                        strCtaCompTip = "0"          'si no tiene cuenta contable asignada
                    End Try
                    Try
                        strNomCtaCompTip = darTip.GetString(9).Trim
                    Catch exN As Exception
                        strNomCtaCompTip = "0"          'si no tiene cuenta contable asignada
                    End Try

                    bolExisteTip = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdTip.Dispose()
            dapTip.Dispose()
            If darTip IsNot Nothing Then darTip.Close()
            cnnBDCxcTip.Close()
            cnnBDCxcTip.Dispose()
        End Try
    End Sub
    'Leer naturaleza
    Private Sub Leer_Nat()
        Try
            ' Looks up the description of the nature in strNatu; a blank value becomes NULL and
            ' finds nothing, leaving lblNat unchanged.
            bolExisteNat = False
            cnnBDCxcNat.ConnectionString = modstrcnnBDCxc
            cnnBDCxcNat.Open()
            strNat = "SELECT * FROM CxcNat WHERE CxcNat_Nat = " & PreparaStr(strNatu)
            cmdNat = New SqlCommand(strNat, cnnBDCxcNat)
            dapNat.SelectCommand = New SqlCommand(strNat, cnnBDCxcNat)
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
            dapNat.Dispose()
            If darNat IsNot Nothing Then darNat.Close()
            cnnBDCxcNat.Close()
            cnnBDCxcNat.Dispose()
        End Try
    End Sub
    'Lee descripción de la ciudad
    Private Sub Leer_Ciudad()
        Try
            bolExisteCiu = False
            cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiu.Open()
            ' As with the client, a blank strCiu becomes NULL, so no row is found and lblCiu keeps
            ' its earlier text.
            strCiudades = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = " & PreparaStr(strCiu)
            cmdCiudades = New SqlCommand(strCiudades, cnnBDOpeCiu)
            dapCiudades.SelectCommand = New SqlCommand(strCiudades, cnnBDOpeCiu)
            darCiudades = cmdCiudades.ExecuteReader
            If darCiudades.HasRows = True Then
                If darCiudades.Read Then
                    Try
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
            dapCiudades.Dispose()
            If darCiudades IsNot Nothing Then darCiudades.Close()
            cnnBDOpeCiu.Close()
            cnnBDOpeCiu.Dispose()
        End Try
    End Sub
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        GuardarToolStripButton.Enabled = bolValor
    End Sub
    'Módulo para definir rango de fecha
    Private Sub Rango_Fecha()
        ' The range is first widened to the whole capture year and then narrowed to the operating
        ' month modMesOpe. modDia must be a valid day of that month, or New Date throws.
        dtpFec.MinDate = New Date(modAno, 1, 1)
        dtpFec.MaxDate = New Date(modAno, 12, 31)             'modAno captura
        ' When the capture year and month are the current ones, the latest allowed date is today
        ' and the picker shows today. Otherwise the range runs from day 1 to day modDia and the
        ' picker shows day 1.
        If Val(modAno) = Val(Today.Year.ToString) Then
            If Val(Today.Month.ToString) = Val(modMesOpe) Then
                dtpFec.MinDate = New Date(modAno, modMesOpe, 1)
                dtpFec.MaxDate = Today.Date                         'Fecha de hoy 
                dtpFec.Text = Today.ToString
            Else
                dtpFec.MinDate = New Date(modAno, modMesOpe, 1)     'modMes captura
                dtpFec.MaxDate = New Date(modAno, modMesOpe, modDia)     'modMes captura
                dtpFec.Text = New Date(modAno, modMesOpe, 1).ToShortDateString
            End If
        Else
            dtpFec.MinDate = New Date(modAno, modMesOpe, 1)     'modMes captura
            dtpFec.MaxDate = New Date(modAno, modMesOpe, modDia)     'modMes captura
            dtpFec.Text = New Date(modAno, modMesOpe, 1).ToShortDateString
        End If
    End Sub
    'Módulo para inicializar campos
    Private Sub Inicializar_Campos()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        ' Saving is enabled only when both txtDocA and txtImp have text. Inicializar_camposTxt has
        ' just blanked both boxes.
        If txtDocA.Text <> "" And txtImp.Text <> "" Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub
    Private Sub Inicializar_camposTxt()
        'Inicializa campos de lotes capítulo
        txtCli.Text = ""
        lblCli.Text = ""
        lblDom.Text = ""
        lblCiu.Text = ""
        txtTip.Text = ""
        lblNat.Text = ""
        lblTip.Text = ""
        txtUuid.Text = ""
        ' The third character of modVecCxc picks the default radio button: "1" selects rad1, and
        ' anything else, including a string shorter than three characters, selects rad2.
        If Mid(modVecCxc, 3, 1) = "1" Then
            rad1.Checked = True
            rad2.Checked = False
        Else
            rad1.Checked = False
            rad2.Checked = True
        End If
        txtDocA.Text = ""
        cmbNumA.SelectedIndex = 0
        txtImpA.Text = ""
        ' The short date string is converted back to a Date on assignment, which drops the time
        ' part.
        dtpFecA.Value = Today.Date.ToShortDateString
        dtpVenA.Value = Today.Date.ToShortDateString
        txtDias.Text = ""
        txtDesA.Text = ""
        txtDoc.Text = ""
        txtImp.Text = ""
        dtpFec.Value = Today.Date.ToShortDateString
        dtpVen.Value = Today.Date.ToShortDateString

        ' The exchange rate is shown with four decimals, so 17.5 displays as "17.5000".
        decTca = modTca                         'Lee Tipos del archivo de ope
        txtTca.Text = Format(decTca, "#,##0.0000")
        cmbDias.Text = Nothing
        txtDes.Text = ""
        lblCar.Text = ""
        lblAbo.Text = ""
        lblSal.Text = ""
        lblLim.Text = ""
        lblDis.Text = ""

        strCtaAlm = ""                  'Guarda código de almacén
        strCtaIva = ""                  'Guarda cuenta de iva
        strCtaCli = ""                  'Guarda cuenta del cliente (Aumenta el saldo en la factura)
        strNomAlm = ""                  'Guarda código de almacén
        strNomIva = ""                  'Guarda cuenta de iva
        strNomCli = ""                  'Guarda cuenta del cliente (Aumenta el saldo en la factura)
        strCtaCli2 = ""                  'Guarda cuenta del cliente para privado
        strNomCli2 = ""                  'Guarda nombre cuenta del cliente 
        ' The working entry fields strCta, strNom, strRef, strCon, decDeb and decHab are shared
        ' with Crear_PolizaContab and Registra_EnGrid2, so they are cleared here before a new
        ' capture.
        strCta = ""
        strNom = ""
        strRef = ""
        strCon = ""
        decDeb = 0
        decHab = 0
        ErrorProv.SetError(txtCli, "")
        ErrorProv.SetError(txtTip, "")
        ErrorProv.SetError(txtDoc, "")
        ErrorProv.SetError(txtImp, "")
        ErrorProv.SetError(txtDias, "")
        ErrorProv.SetError(txtDes, "")
        ' Leaves the flag set, so the next Registra_EnGrid2 call adds a new row.
        bolNuevoCdx = True
    End Sub
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)
        '1) Pasivos
        txtCli.Enabled = bolValor
        ' Every capture control follows one flag. The save button is handled separately by
        ' ActivarInactivar_Grabar.
        txtTip.Enabled = bolValor
        txtDocA.Enabled = bolValor
        cmbNumA.Enabled = bolValor
        txtImpA.Enabled = bolValor
        dtpFecA.Enabled = bolValor
        dtpVenA.Enabled = bolValor
        txtDias.Enabled = bolValor
        txtDesA.Enabled = bolValor
        cmbNum.Enabled = bolValor
        txtImp.Enabled = bolValor
        dtpFec.Enabled = bolValor
        dtpVen.Enabled = bolValor
        cmbDias.Enabled = bolValor
        '2) Privados
        txtDes.Enabled = bolValor
        txtUuid.Enabled = bolValor
    End Sub
    'Módulo con mensajes de error
    Private Sub Msg_Error()
        ' Fills indexes 0 to 7, so MsgErr must have at least eight slots.
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub
    'Módulo para validar el campo comilla
    Private Sub Valida_campoComilla()
        ' Scans strTemporal one character at a time and stops at the first single quote. Empty
        ' text leaves bolError False.
        bolError = False
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank or whitespace-only input returns the bare SQL keyword NULL. Otherwise quotes are
        ' doubled and the value is trimmed and wrapped in quotes, so "O'Neil " becomes 'O''Neil'.
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function
    Private Sub Exhibe_mensaje()
        'Avisos al usuario
        Select Case intMensaje
            Case 1
                ' Only case 1 stores the user's choice in Respuesta. Case 2 only informs, and any
                ' other intMensaje value shows nothing.
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub
    Private Sub Crear_PolizaContab()
        'crear la poliza contable 
        strCtaIva = modCtaIva
        strNomIva = modNomCtaIva
        bolNuevoCdx = True                  'Registro de póliza contable
        modConcContab = ""                  'Concepto de la póliza contable
        strCon = txtDes.Text.Trim
        ' The concept is cut to its first 150 characters before it goes on each row.
        If Len(strCon) > 150 Then
            strCon = Mid(strCon, 1, 150)
        End If
        strRef = ""
        decDif = 0
        '1) Según la naturaleza del tipo
        Select Case strNatu
            Case "0"                        '0=cargo; 1=abono
                strCta = strCtaCli               'Cuenta del cliente almacenada en strCtaCli
                strNom = strNomCli
                ' The text box is converted implicitly to a decimal, so non-numeric text throws
                ' here, because this method catches nothing.
                decDeb = txtImp.Text    'Aquí va el valor del documento
                decCgo = decDeb         'decIva se calcula a partir del doc
                decHab = 0
                Registra_EnGrid2()
                '3) Para la cuenta de iva
                strCta = modCtaIva      'Cuenta de iva
                strNom = modNomCtaIva
                decDeb = 0
                ' The tax is taken as a percentage of the full amount, and the type account gets
                ' the rest. For example, 1160 at modPiva 16 gives tax 185.60 and remainder 974.40,
                ' so credits of 1160 balance the debit of 1160.
                decIva = decCgo * (modPiva / 100)
                decHab = decIva
                Registra_EnGrid2()
                '4) Para la cuenta contable del tipo
                strCta = strCtaContabTip
                strNom = strNomCtaContabTip
                decDeb = 0
                decVta = decCgo - decIva
                decHab = decVta
                Registra_EnGrid2()
                decDif = 0
            Case "1"
                ' strCtaContab is not set by any lookup in this file. The row is debited the full
                ' amount and the client is credited the same amount below.
                strCta = strCtaContab
                decDeb = txtImp.Text    'Aquí va el valor del documento
                decHab = 0
                Registra_EnGrid2()             'Registra en el archivo del grid
                '2) Para la cuenta del cliente
                strCta = strCtaCli
                strNom = strNomCli
                decDeb = 0
                decHab = txtImp.Text    'Aquí va el valor del documento
                Registra_EnGrid2()
                decDif = 0
        End Select
    End Sub
    Private Sub Registra_EnGrid2()
        If bolNuevoCdx = True Then
            Try
                Dim drwDatosRow As DataRowView
                ' davCdx2 must already be a view over a table with columns aCta, aNom, aDes, aDeb,
                ' aHab and aRef. AddNew starts the row and EndEdit commits it to the table.
                drwDatosRow = davCdx2.AddNew
                drwDatosRow.BeginEdit()
                drwDatosRow("aCta") = strCta.Trim
                drwDatosRow("aNom") = strNom.Trim
                drwDatosRow("aDes") = strCon.Trim
                drwDatosRow("aDeb") = decDeb
                drwDatosRow("aHab") = decHab
                drwDatosRow("aRef") = strRef.Trim
                drwDatosRow.EndEdit()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            Try
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
        ' The flag is set back to True after every call, so each later call also adds a row.
        bolNuevoCdx = True
    End Sub
    'Rutina para verificar la prueba de conexión
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' Reports success as an empty string and failure as the error text. An already open
        ' connection is reported as success without testing it again.
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                Return ("")
            Catch ex As Exception
                Return ex.Message
            Finally
                ' Finally runs even after the successful Return, so a test never leaves the
                ' connection open, and the "" result still reaches the caller.
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            Return ("")
        End If

    End Function
    'Módulo para validar que el documento tenga cuenta contable
    Private Function ValidaCtaContab() As Boolean
        ' The client is read again so that strCtaCli reflects the current txtCli before it is
        ' checked.
        Leer_Cli()
        ErrorProv.SetError(txtCli, "")
        ' The client's account is required only when modStaCnx is "1". Otherwise the check always
        ' passes.
        If modStaCnx = "1" Then
            If Len(strCtaCli) <> 0 Then
                ErrorProv.SetError(txtCli, "")
            Else
                Beep()
                ErrorProv.SetError(txtCli, "El cliente no tiene asignada cuenta contable")
                txtCli.Focus()
                Return False
            End If
        End If
        Return True
    End Function
    'Módulo para validar la factura
    Private Function ValidaFactura() As Boolean
        ' Unlike ValidaCampos, this marks the field but does not move focus to it.
        If Len(txtDoc.Text) = 0 Then
            Beep()
            ErrorProv.SetError(txtDoc, "Debe indicar un número de factura.")
            Return False
        Else
            ErrorProv.SetError(txtDoc, "")
        End If
        'Validar que exista cuenta de iva
        If Len(modCtaIva) = 0 Then
            MessageBox.Show("No hay asignada cuenta de iva", "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
End Class
End Namespace
