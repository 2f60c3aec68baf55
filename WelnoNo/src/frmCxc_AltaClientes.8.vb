Imports System.Security.Cryptography
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Returns the form to a blank state. Clearing txtCc1 through txtCc4 raises their TextChanged
    ''' handlers, but those handlers look up an account only when the text length equals MaxLength,
    ''' so an empty box triggers no database call.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        cmbMetPag.SelectedIndex = 0
        cmbForPag.SelectedIndex = 0
        txtCtaPag.Text = ""
        cmbUsoCfdi.SelectedIndex = 0
        cmbRegFis.SelectedIndex = 0
        cmbPre.SelectedIndex = 0
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""
        txtCc1x.Text = ""
        txtcc2x.Text = ""
        txtcc3x.Text = ""
        txtcc4x.Text = ""
        ' strDesc and strCtaContab are shared with the account-box handlers below. Resetting them
        ' keeps the previous client's account name from leaking into the next record.
        strDesc = ""
        strCtaContab = ""
        ErrorProv.SetError(txtCc1, "")
        Inicializa_MensajeCuenta()
        Inicializa_MensajeCuentax()
        txtCli.Text = ""
        ConsultaToolStripButton.Enabled = True
        chkRfc.Checked = False
        txtRfc.Text = ""
        txtNom.Text = ""
        txtDom.Text = ""
        txtNum.Text = ""
        txtCol.Text = ""
        txtCiu.Text = ""
        lblCiu.Text = ""
        txtMun.Text = ""
        txtCp.Text = ""
        txtTel.Text = ""
        txtFax.Text = ""
        txtEma.Text = ""
        txtCC.Text = ""
        chkEnvEma.Checked = False
        txtCveSat.Text = ""
        txtCtaBan.Text = ""
        txtFol.Text = ""
        cmbPre.Text = vbNullString
        txtDsc.Text = ""
        txtCur.Text = ""
        txtGpo.Text = ""
        lblGpo.Text = ""
        txtCorp.Text = ""
        lblCorp.Text = ""
        txtAge.Text = ""
        lblAge.Text = ""
        txtDias.Text = ""
        txtCre.Text = ""
        txtZon.Text = ""
        lblZon.Text = ""
        txtNomCom.Text = ""
        chkZonFro.Checked = False
        ctxtClaveIva.Text = ""
        lblIva.Text = ""
        txtNip.Text = ""
        chkFacSem.Checked = False
        FacSem()
        cmbFrecuencia.SelectedIndex = 0
        CmbDayOfWeek.SelectedIndex = 0
        TxbDiasF.Text = ""

        txtLin1.Text = ""
        txtLin2.Text = ""
        txtLin3.Text = ""
        txtLin4.Text = ""
        chkHabCre.Checked = False
        ErrorProv.SetError(txtCli, "")
        ErrorProv.SetError(txtRfc, "")
        ErrorProv.SetError(txtNom, "")
        ErrorProv.SetError(txtNum, "")
        ErrorProv.SetError(txtDom, "")
        ErrorProv.SetError(txtCol, "")
        ErrorProv.SetError(txtCiu, "")
        ErrorProv.SetError(txtMun, "")
        ErrorProv.SetError(txtCp, "")
        ErrorProv.SetError(txtTel, "")
        ErrorProv.SetError(txtFax, "")
        ErrorProv.SetError(txtEma, "")
        ErrorProv.SetError(txtCC, "")
        ErrorProv.SetError(txtFol, "")
        ErrorProv.SetError(txtCur, "")
        ErrorProv.SetError(txtGpo, "")
        ErrorProv.SetError(txtZon, "")

        ' This fills the selection vector with 100 "0" characters. Exhibir_VecSel then unchecks
        ' every box from 1 to intMax, and Exhibe_grid2 shows only the rows whose aCve is "0000".
        modVecSel = StrDup(100, "0")
        Exhibir_VecSel()
        Exhibe_grid2()

        lblMsg.Visible = False

        'Titulos Rfc y PDV. Si hay error de conexion
        If mintCnxRfc = 1 Then
            ' Only a value of 1 counts as connected. Any other value gives the title a "Sin
            ' conexión" suffix, matching the Enabled rule in ActivarInactivar_controles.
            GroupBox4.Text = "RFC"
        Else
            GroupBox4.Text = "RFC  -  Sin conexión"
        End If
        If mintCnxPdv = 1 Then
            GroupBox8.Text = "PDV.  Ubicación de la casa. "
        Else
            GroupBox8.Text = "PDV.  Ubicación de la casa.   -  Sin conexión"
        End If

    End Sub

    ''' <summary>
    ''' Builds a SQL literal for concatenated statements. Empty or whitespace-only text gives the
    ''' bare word NULL with no quotes. Otherwise single quotes are doubled and the trimmed text is
    ''' quoted, so "  O'Neil " becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        'Cuando un dato tipo cadena trae una comilla sencilla, se debe duplicar.
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' Looks up the city typed in txtCiu. lblCiu is cleared first, so an empty label afterwards
    ''' means no city was found; Valida_RegistroCiudad and ValidaCampos rely on that. strEdo is
    ''' assigned only when a row exists, so it otherwise keeps its previous value.
    ''' </summary>
    Private Sub Leer_Ciudad()
        Try
            lblCiu.Text = ""
            cnnBDOpeCiudades.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiudades.Open()
            strCiudades = "SELECT * FROM OpeCiu" _
                    & " WHERE OpeCiu_Cve = @Cve"
            ' A blank key is sent as DBNull. Under the usual null comparison, "OpeCiu_Cve = NULL"
            ' matches no row, so the label stays empty.
            Dim objCve As Object = If(txtCiu.Text.Trim = "", CObj(DBNull.Value), CObj(txtCiu.Text.Trim))
            cmdCiudades = New SqlClient.SqlCommand(strCiudades, cnnBDOpeCiudades)
            cmdCiudades.Parameters.AddWithValue("@Cve", objCve)
            dapCiudades.SelectCommand = New SqlClient.SqlCommand(strCiudades, cnnBDOpeCiudades)
            dapCiudades.SelectCommand.Parameters.AddWithValue("@Cve", objCve)
            darCiudades = cmdCiudades.ExecuteReader
            If darCiudades.HasRows Then
                If darCiudades.Read Then
                    ' Unlike the state, a NULL name here is not caught locally. It falls to the
                    ' outer Catch, which shows the message.
                    lblCiu.Text = (darCiudades.GetString(1)).Trim
                End If
                Try
                    strEdo = (darCiudades.GetString(2)).Trim
                Catch ex As Exception
                    strEdo = ""
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If Not cmdCiudades Is Nothing Then cmdCiudades.Dispose()
            dapCiudades.Dispose()
            If Not darCiudades Is Nothing Then darCiudades.Close()
            cnnBDOpeCiudades.Close()
            cnnBDOpeCiudades.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: check that the key is present, look it up, confirm a row was found, and
    ''' only then append the state and move to txtCp. Each early exit leaves its error mark on
    ''' txtCiu.
    ''' </summary>
    Private Sub Proceso_claveCiudad()
        If Not Valida_ClaveCiudad() Then
            Exit Sub
        End If
        Leer_Ciudad()

        If Not Valida_RegistroCiudad() Then
            Exit Sub
        End If

        ' The Try covers a strEdo that was never assigned, since calling Trim on Nothing throws;
        ' in that case the label is cleared.
        Try
            lblCiu.Text = lblCiu.Text.Trim & ", " & strEdo.Trim
        Catch ex As Exception
            lblCiu.Text = ""
        End Try

        txtCp.Focus()
    End Sub

    ''' <summary>
    ''' Success is judged by lblIva being non-empty after Leer_Iva, through Valida_RegistroIva.
    ''' </summary>
    Private Sub Proceso_claveIva()
        If Not Valida_ClaveIva() Then
            Exit Sub
        End If
        Leer_Iva()

        If Not Valida_RegistroIva() Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shows vwSel rows whose aCve is less than or equal to strMax, quoted through PreparaStr. A
    ''' blank strMax turns the filter into "&lt;= NULL", which matches nothing. The grid is bound to
    ''' the table's DefaultView.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDOpeSel.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSel.Open()

            strSel = "SELECT * FROM vwSel" _
                    & " WHERE aCve <= " & PreparaStr(strMax)

            dapSel.SelectCommand = New SqlClient.SqlCommand(strSel, cnnBDOpeSel)

            dasSel = New DataSet
            dapSel.Fill(dasSel, "grdSel")
            datSel = dasSel.Tables("grdSel")

            If Not dasSel Is Nothing Then
                davSel = New DataView
                davSel = dasSel.Tables("grdSel").DefaultView
                grdSel.DataSource = davSel
            End If

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            dapSel.Dispose()
            dasSel.Dispose()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Exhibe_grid, but it always filters on aCve = '0000'. Inicializar_camposTxt
    ''' uses this to reset the grid.
    ''' </summary>
    Private Sub Exhibe_grid2()
        Try
            cnnBDOpeSel.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSel.Open()

            strSel = "SELECT * FROM vwSel" _
                    & " WHERE aCve = " & PreparaStr("0000")

            dapSel.SelectCommand = New SqlClient.SqlCommand(strSel, cnnBDOpeSel)

            dasSel = New DataSet
            dapSel.Fill(dasSel, "grdSel")
            datSel = dasSel.Tables("grdSel")

            If Not dasSel Is Nothing Then
                davSel = New DataView
                davSel = dasSel.Tables("grdSel").DefaultView
                grdSel.DataSource = davSel
            End If

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            dapSel.Dispose()
            dasSel.Dispose()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Disables every selection box first. It then re-enables only those whose key, from column 0
    ''' of vwSel, is numerically at most intMax. For example, key "0003" gives Val 3 and enables
    ''' ctrlSel(3), while keys above intMax are skipped.
    ''' </summary>
    Private Sub Habilitar_Sel()
        Inhabilitar_Sel()
        Try
            cnnBDOpeSel.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSel.Open()
            strSel = "SELECT * FROM vwSel"
            cmdSel = New SqlClient.SqlCommand(strSel, cnnBDOpeSel)
            dapSel.SelectCommand = New SqlClient.SqlCommand(strSel, cnnBDOpeSel)
            darSel = cmdSel.ExecuteReader
            If darSel.HasRows Then
                While darSel.Read
                    strSel = (darSel.GetString(0))

                    If Val(strSel) <= intMax Then
                        ctrlSel(CInt(strSel)).Enabled = True
                    End If
                End While
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        Finally
            If Not cmdSel Is Nothing Then cmdSel.Dispose()
            dapSel.Dispose()
            If Not darSel Is Nothing Then darSel.Close()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Position i of modVecSel drives ctrlSel(i): "1" checks the box and anything else unchecks it.
    ''' Mid returns "" past the end, so a short vector unchecks the rest. For example, "0101" checks
    ''' boxes 2 and 4 only.
    ''' </summary>
    Private Sub Exhibir_VecSel()
        For intI = 1 To intMax
            If Mid(modVecSel, intI, 1) = "1" Then
                ctrlSel(intI).Checked = True
            Else
                ctrlSel(intI).Checked = False
            End If
        Next
    End Sub

    Private Sub Inhabilitar_Sel()
        For intI = 1 To intMax
            ctrlSel(intI).Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' This is the inverse of Exhibir_VecSel, writing each box's state back into modVecSel. Mid
    ''' used as a statement overwrites characters in place and never changes the string's length,
    ''' which Inicializar_camposTxt sets to 100.
    ''' </summary>
    Private Sub Asignar_VecSel()
        For intI = 1 To intMax
            If ctrlSel(intI).Checked Then
                Mid(modVecSel, intI, 1) = "1"
            Else
                Mid(modVecSel, intI, 1) = "0"
            End If
        Next
    End Sub

    ''' <summary>
    ''' With 1, the Yes/No answer is left in Respuesta for the caller to test. With 2, only a notice
    ''' is shown. Any other value shows nothing and leaves Respuesta as it was.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

    ''' <summary>
    ''' Checks in order: name present, city key present, city exists. It stops at the first failure.
    ''' The tests compare against exactly "", so whitespace-only text passes the first two checks.
    ''' On success, lblCiu is rewritten as "name, state".
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        If txtNom.Text = "" Then
            Beep()
            ErrorProv.SetError(txtNom, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(txtNom, "")

        If txtCiu.Text = "" Then
            Beep()
            ErrorProv.SetError(txtCiu, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(txtCiu, "")

        ' This goes to the database; a missing city leaves lblCiu empty, through Leer_Ciudad's
        ' reset.
        Leer_Ciudad()
        If lblCiu.Text = "" Then
            Beep()
            ErrorProv.SetError(txtCiu, MsgErr(6))
            Return False
        End If
        lblCiu.Text = lblCiu.Text.Trim & ", " & strEdo.Trim
        ErrorProv.SetError(txtCiu, "")
        Return True

    End Function

    ''' <summary>
    ''' Fills MsgErr slots 0 to 9. The validators in this file read slots 0, 6 and 7, so this must
    ''' run before them.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Solo números"
        MsgErr(3) = "Solo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
        MsgErr(8) = "No existe la clave de grupo"
        MsgErr(9) = "No existe la clave de zona"
    End Sub

    Private Function Valida_ClaveCiudad() As Boolean
        If txtCiu.Text = "" Then
            Beep()
            ErrorProv.SetError(txtCiu, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(txtCiu, "")
        Return True
    End Function

    ''' <summary>
    ''' Only slots 1 to 10 are filled, and slot 0 is left untouched. The loops over 1 to intMax
    ''' index this array, so it must be filled before any of them run.
    ''' </summary>
    Private Sub Asignar_Sel()
        ctrlSel(1) = CheckBox1
        ctrlSel(2) = CheckBox2
        ctrlSel(3) = CheckBox3
        ctrlSel(4) = CheckBox4
        ctrlSel(5) = CheckBox5
        ctrlSel(6) = CheckBox6
        ctrlSel(7) = CheckBox7
        ctrlSel(8) = CheckBox8
        ctrlSel(9) = CheckBox9
        ctrlSel(10) = CheckBox10
    End Sub

    ''' <summary>
    ''' The error is attached to the key box txtCiu, not to the label being tested.
    ''' </summary>
    Private Function Valida_RegistroCiudad() As Boolean
        If lblCiu.Text = "" Then
            Beep()
            ErrorProv.SetError(txtCiu, MsgErr(6))
            Return False
        End If
        ErrorProv.SetError(txtCiu, "")
        Return True
    End Function

    Private Function Valida_ClaveIva() As Boolean
        If ctxtClaveIva.Text = "" Then
            Beep()
            ErrorProv.SetError(ctxtClaveIva, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(ctxtClaveIva, "")
        Return True
    End Function

    ''' <summary>
    ''' Relies on lblIva having been set by the preceding Leer_Iva call; an empty label is treated
    ''' as no matching record.
    ''' </summary>
    Private Function Valida_RegistroIva() As Boolean
        If lblIva.Text = "" Then
            Beep()
            ErrorProv.SetError(ctxtClaveIva, MsgErr(7))
            Return False
        End If
        ErrorProv.SetError(ctxtClaveIva, "")
        Return True
    End Function

    ''' <summary>
    ''' Copies the current user plus strTipo and strActividad into claRegSeg before calling it.
    ''' Callers must set those two fields first.
    ''' </summary>
    Private Sub Registra_seguridad()
        claRegSeg.NumeroUsuario = modClaveUsuarioAcceso
        claRegSeg.NombreUsuario = modNombreUsuarioAcceso
        claRegSeg.Tipo = strTipo
        claRegSeg.Actividad = strActividad
        claRegSeg.Registra_Seguridad()
    End Sub

    ''' <summary>
    ''' bolFac is reset before the query, so a failed query leaves it False. It becomes True when
    ''' any OpeFacturas row has OpeFacturas_Ope equal to txtCli's text. Unlike Leer_Cli, the key is
    ''' not trimmed.
    ''' </summary>
    Private Sub Leer_CdxFactura()
        bolFac = False
        Try
            cnnBDOpeFolio.ConnectionString = modstrcnnBDOpe
            cnnBDOpeFolio.Open()
            strFolioF = "SELECT * FROM OpeFacturas" _
                    & " WHERE OpeFacturas_Ope = @Ope"

            cmdFolioF = New SqlClient.SqlCommand(strFolioF, cnnBDOpeFolio)
            cmdFolioF.Parameters.AddWithValue("@Ope", txtCli.Text)
            dapFolioF.SelectCommand = New SqlClient.SqlCommand(strFolioF, cnnBDOpeFolio)
            dapFolioF.SelectCommand.Parameters.AddWithValue("@Ope", txtCli.Text)
            darFolioF = cmdFolioF.ExecuteReader
            If darFolioF.HasRows Then
                bolFac = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        Finally
            If Not cmdFolioF Is Nothing Then cmdFolioF.Dispose()
            dapFolioF.Dispose()
            If Not darFolioF Is Nothing Then darFolioF.Close()
            cnnBDOpeFolio.Close()
            cnnBDOpeFolio.Dispose()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The lookup fires only when the box reaches MaxLength. The name is expected back in
    ''' strCtaM123 from Leer_NomCta. In VB, "" equals vbNullString, so both Nothing and an empty
    ''' name count as not found. On failure the digits are kept and selected, not cleared as in the
    ''' lower levels.
    ''' </summary>
    Private Sub txtCc1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        If Len(txtCc1.Text) = txtCc1.MaxLength Then
            strCtaContab = txtCc1.Text
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()

            If strCtaM123 <> vbNullString Then
                lblMayor.Text = strCtaM123.Trim
                txtCc2.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1.SelectAll()
                txtCc1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down moves on only when four digits are present; otherwise focus stays in the box.
    ''' </summary>
    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter, Tab and Esc (27) are swallowed. Digits and control keys such as Backspace pass
    ''' through, and every other key is rejected. Char.IsNumber also admits other Unicode numerals,
    ''' and pasted text never goes through KeyPress.
    ''' </summary>
    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Levels are joined by one space, so "1105" and "0001" give "1105 0001". This matches
    ''' Leer_Cli, which splits at positions 1, 6, 11 and 16. Clearing the box on failure raises
    ''' TextChanged again, but the empty text does no lookup.
    ''' </summary>
    Private Sub txtCc2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.TextChanged
        If Len(txtCc2.Text) = txtCc2.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()

            If strCtaM123 <> vbNullString Then
                lblSub1.Text = strCtaM123.Trim
                txtCc3.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2.Text = ""
                txtCc2.SelectAll()
                txtCc2.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Empty text means the user stopped at the major account, which is refused with its
    ''' description from Leer_CtaContab. One to three digits are left-padded with zeros, so "7"
    ''' becomes "0007". If MaxLength is 4, that assignment raises the subaccount lookup in
    ''' TextChanged.
    ''' </summary>
    Private Sub txtCc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyDown
        Dim intL As Integer
        'Verificar si el texto no corresponde a una cuenta válida.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            intL = Len(txtCc2.Text)
            If intL = 0 Then
                'Checar que no sea cuenta de mayor.
                strCtaContab = txtCc1.Text
                Leer_CtaContab()
                strDescContab = strDesc
                MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & vbCr & "La cuenta " & txtCc1.Text & " " & strDesc & vbCr & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2.Focus()
            ElseIf intL = 1 Or intL = 2 Or intL = 3 Then
                txtCc2.Text = StrDup(4 - Len(txtCc2.Text), "0") & txtCc2.Text
            ElseIf intL = txtCc2.MaxLength Then
                txtCc3.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the levels in order: the second box cannot hold focus while the first is empty.
    ''' </summary>
    Private Sub txtCc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.GotFocus

        If Len(txtCc1.Text) = 0 Then
            txtCc1.Focus()
        End If
    End Sub

    Private Sub txtCc3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.TextChanged
        If Len(txtCc3.Text) = txtCc3.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()

            If strCtaM123 <> vbNullString Then
                lblSub2.Text = strCtaM123.Trim
                txtCc4.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc3.Text = ""
                txtCc3.SelectAll()
                txtCc3.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Empty text asks Verifica_Cc about the two-level account. If lower levels exist, it is
    ''' refused because only last-level accounts are allowed. If it does not exist at all, txtCc2 is
    ''' cleared. Otherwise the account is accepted with no message.
    ''' </summary>
    Private Sub txtCc3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyDown
        Dim intL As Integer
        'Verificar si el texto no corresponde a una cuenta válida.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            intL = Len(txtCc3.Text)
            If intL = 0 Then
                Verifica_Cc()

                If Not bolExisteNivInf Then
                    If Not bolExisteCnt Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc2.Text = ""
                        txtCc2.Focus()
                    End If
                Else
                    MessageBox.Show("Solo se permiten movimientos a último nivel." & vbCr & "La cuenta " & vbCr & strCtaContab & " " & strDesc & vbCr & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc3.Focus()
                End If
            ElseIf intL = 1 Or intL = 2 Or intL = 3 Then
                ' Same left-padding as txtCc2, so "12" becomes "0012".
                txtCc3.Text = StrDup(4 - Len(txtCc3.Text), "0") & txtCc3.Text
            ElseIf intL = txtCc3.MaxLength Then
                txtCc4.Focus()
            End If
        End If

    End Sub

    Private Sub txtCc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Redirects focus to the first incomplete level. An empty txtCc1 sends focus there. A txtCc1
    ''' that is not exactly four digits clears txtCc2 and returns to it. Only with a complete txtCc1
    ''' and a filled txtCc2 does focus stay here.
    ''' </summary>
    Private Sub txtCc3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.GotFocus

        If Len(txtCc2.Text) = 0 Then
            If Len(txtCc1.Text) = 0 Then
                txtCc1.Focus()

            ElseIf Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc2.Text = ""
                txtCc2.Focus()
            End If

        ElseIf Len(txtCc1.Text) = 4 Then
            txtCc3.Focus()
        Else
            txtCc2.Text = ""
            txtCc2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The full account is four groups joined by spaces, such as "1105 0001 0002 0003". On success,
    ''' the name is also stored in strDesc as the account's description. Focus does not move,
    ''' because this is the last level.
    ''' </summary>
    Private Sub txtCc4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.TextChanged
        If Len(txtCc4.Text) = txtCc4.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()

            If strCtaM123 <> vbNullString Then
                lblSub3.Text = strCtaM123.Trim
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc4.Text = ""
                txtCc4.SelectAll()
                txtCc4.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Up or Escape steps back one level, like the KeyUp handlers on txtCc2 and txtCc3.
    ''' </summary>
    Private Sub txtCc4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3.Focus()
        End If
    End Sub

End Class
End Namespace
