' Checks the RFC typed in txtRfc against its mod-11 check character, fills the payment, CFDI-use
' and tax-regime combo boxes, and looks up SAT bank, agent and RFC-client records for the client
' form. Each lookup routine opens its own SqlConnection, reads at most one row, and reports
' through a form-level flag (bolExisteBanSat, bolExisteAge, bolExiCliRfc) plus fields and labels
' that callers read right after the call. The TextChanged handlers start a lookup only when the
' text reaches MaxLength, then move focus on a hit or flag the box with ErrorProv on a miss. The
' pick-list handlers open a modal dialog and read the choice back from shared fields, and
' assigning it to a text box raises the same TextChanged lookup. Validar_Rfc and Elimina_Espacios
' both work on the shared strRfc field.
Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the RFC passes, and False after showing a message box otherwise. The check
    ''' character is found by mapping each of the first 12 characters to a value, weighting them 13
    ''' down to 2, and taking the sum mod 11.
    ''' </summary>
    Private Function Validar_Rfc() As Boolean
        ' This short-circuit compares mCliRfc, not txtRfc, against the two values the context-menu
        ' handlers put in txtRfc, and it skips every check below.
        If mCliRfc.Trim = mRfcPubNa Or mCliRfc.Trim = mRfcPubEx Then
            Validar_Rfc = True
            Exit Function
        End If

        strRfc = txtRfc.Text.Trim

        'ELIMINA CARACTERES LUEGO DE NUMEROS VALIDO EN RFC INICIA EN NUMERO
        Try
            ' Separators are stripped before the length test, so an entry typed with hyphens or
            ' dots is still measured by its real characters. Stripping the double space first is
            ' harmless, because the single-space pass would remove it anyway.
            strRfc = Replace(strRfc, "  ", "")
            strRfc = Replace(strRfc, " ", "")
            strRfc = Replace(strRfc, "-", "")
            strRfc = Replace(strRfc, ".", "")
            strRfc = Replace(strRfc, ",", "")
            strRfc = Replace(strRfc, "'", "")
        Catch ex As Exception
        End Try


        ' Only 12 or 13 characters are accepted. Any other non-zero length is rejected without
        ' computing a check character.
        Select Case Len(strRfc)
            Case 0
                MessageBox.Show("No tiene Rfc asignado el Receptor." _
                & Chr(13) & "No se permite Facturar a este cliente." & Chr(13), _
                 "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Validar_Rfc = False
                Exit Function
            Case 12
                ' A leading space shifts a 12-character RFC into positions 2 to 13, so the check
                ' character always sits at position 13 and the weights line up. The pad space maps
                ' to value 37 from the table below.
                strRfc = " " & strRfc
            Case 13
            Case Else
                MessageBox.Show("El RFC es inválido" _
                & Chr(13) & "No se permite Facturar a este cliente." & Chr(13), _
                 "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Validar_Rfc = False
                Exit Function
        End Select

        ' intVal is shared state, so it is cleared before each run. That way no value left by an
        ' earlier call survives.
        For intKI = 1 To 13
            intVal(intKI) = 0
        Next


        ' A character's value is its 1-based position in this 39-character table minus one. For
        ' example, "0" is 0, "A" is 10, "&" is 24, the space is 37 and "Ñ" is 38.
        strVecDv = "0123456789ABCDEFGHIJKLMN&OPQRSTUVWXYZ Ñ"

        For intKI = 1 To 12
            ' Lowercase "ñ" and "&" are forced to 24. This skips the table search for them.
            If Mid(strRfc, intKI, 1) = "ñ" Or Mid(strRfc, intKI, 1) = "&" Then
                intVal(intKI) = 24
            Else
                bolExiste = False
                For intKJ = 1 To 39
                    If Mid(strVecDv, intKJ, 1) = Mid(strRfc, intKI, 1) Then
                        intVal(intKI) = intKJ - 1
                        bolExiste = True
                        Exit For
                    End If
                Next
                ' A character not found in the table counts as 0 instead of failing the check.
                If bolExiste = False Then
                    intVal(intKI) = 0
                End If
            End If

        Next

        intTot = 0
        For intKI = 1 To 12
            ' The weight is 14 minus the position, so position 1 weighs 13 and position 12 weighs
            ' 2. For example, an "A" in position 1 adds 10 × 13 = 130.
            intTot = intTot + ((intVal(intKI) * (13 - intKI + 1)))
        Next

        ' The check character is "0" when the remainder is 0, and otherwise 11 minus the
        ' remainder, with 10 written as "A". For example, a sum of 57 leaves 2 and gives "9",
        ' while a sum of 100 leaves 1 and gives "A".
        intRes = intTot Mod 11
        If intRes = 0 Then
            strDv = intRes.ToString.Trim
        Else
            strDv = (11 - intRes).ToString.Trim
            If strDv = "10" Then
                strDv = "A"
            End If
        End If

        If strDv <> Mid(strRfc, 13, 1) Then
            MessageBox.Show("El RFC " & strRfc & " es inválido" _
            & Chr(13) & "No se permite Facturar a este cliente." & Chr(13), _
             "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Validar_Rfc = False
            Exit Function
        End If

        Validar_Rfc = True
    End Function
    Private Sub cmsRfcNac_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsRfcNac.Click
        ' The focus then moves on to the name box.
        txtRfc.Text = mRfcPubNa
        txtNom.Focus()
    End Sub

    Private Sub cmsRfcExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsRfcExt.Click
        txtRfc.Text = mRfcPubEx
        txtNom.Focus()
    End Sub

    ''' <summary>
    ''' Works in place on the shared strRfc, so the caller must load it first. Spaces and the
    ''' separators - . , ' are removed first. After that, the characters \ / : * ? &lt; &gt; | and
    ''' the double quote are each turned into a space, so those spaces stay in the result.
    ''' </summary>
    Private Sub Elimina_Espacios()
        'ELIMINA CARACTERES LUEGO DE NUMEROS VALIDO EN RFC INICIA EN NUMERO
        Try
            strRfc = Replace(strRfc, "   ", "")
            strRfc = Replace(strRfc, "  ", "")
            strRfc = Replace(strRfc, " ", "")
            strRfc = Replace(strRfc, "-", "")
            strRfc = Replace(strRfc, ".", "")
            strRfc = Replace(strRfc, ",", "")
            strRfc = Replace(strRfc, "'", "")
            strRfc = Replace(strRfc, "\", " ")
            strRfc = Replace(strRfc, "/", " ")
            strRfc = Replace(strRfc, ":", " ")
            strRfc = Replace(strRfc, "*", " ")
            strRfc = Replace(strRfc, "?", " ")
            strRfc = Replace(strRfc, "<", " ")
            strRfc = Replace(strRfc, ">", " ")
            strRfc = Replace(strRfc, "|", " ")
            strRfc = Replace(strRfc, Chr(34), " ")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The lists depend on character 96 of modVecFac. When it is "1", the payment-form and
    ''' payment-method boxes get entries that begin with a code. Otherwise cmbForPag gets the two
    ''' single-payment and installment entries, and cmbMetPag gets uncoded payment instruments. The
    ''' CFDI-use list is the same in both branches.
    ''' </summary>
    Private Sub Carga_Combos()
        If Mid(modVecFac, 96, 1) = "1" Then
            ' Each list is cleared before it is filled, so calling this again does not duplicate
            ' the entries.
            cmbForPag.Items.Clear()
            cmbForPag.Items.Add("01 Efectivo")
            cmbForPag.Items.Add("02 Cheque nominativo")
            cmbForPag.Items.Add("03 Transferencia electrónica de fondos")
            cmbForPag.Items.Add("04 Tarjeta de crédito")
            cmbForPag.Items.Add("05 Monedero electrónico")
            cmbForPag.Items.Add("06 Dinero electrónico")
            cmbForPag.Items.Add("08 Vales de despensa")
            cmbForPag.Items.Add("12 Dación en pago")
            cmbForPag.Items.Add("13 Pago por subrogación")
            cmbForPag.Items.Add("14 Pago por consignación")
            cmbForPag.Items.Add("15 Condonación")
            cmbForPag.Items.Add("17 Compensación")
            cmbForPag.Items.Add("23 Novación")
            cmbForPag.Items.Add("24 Confusión")
            cmbForPag.Items.Add("25 Remisión de deuda")
            cmbForPag.Items.Add("26 Prescripción o caducidad")
            cmbForPag.Items.Add("27 A satisfacción del acreedor")
            cmbForPag.Items.Add("28 Tarjeta de débito")
            cmbForPag.Items.Add("29 Tarjeta de servicios")
            cmbForPag.Items.Add("30 Aplicacion de anticipos")
            cmbForPag.Items.Add("99 Por Definir")
            cmbMetPag.Items.Clear()
            cmbMetPag.Items.Add("PUE Pago en una sola exhibición")
            cmbMetPag.Items.Add("PPD Pago en parcialidades o diferido")
            cmbUsoCfdi.Items.Clear()
            cmbUsoCfdi.Items.Add("G01 Adquisición de mercancías")
            cmbUsoCfdi.Items.Add("G02 Devoluciones,descuentos o bonificaciones")
            cmbUsoCfdi.Items.Add("G03 Gastos en general")
            cmbUsoCfdi.Items.Add("I01 Construcciones")
            cmbUsoCfdi.Items.Add("I02 Mobiliario y equipo de oficina por inversiones")
            cmbUsoCfdi.Items.Add("I03 Equipo de transporte")
            cmbUsoCfdi.Items.Add("I04 Equipo de computo y accesorios")
            cmbUsoCfdi.Items.Add("I05 Dados, troquels, moldes, matrices y herramental")
            cmbUsoCfdi.Items.Add("I06 Comunicaciones telefónicas")
            cmbUsoCfdi.Items.Add("I07 Comunicaciones satelitales")
            cmbUsoCfdi.Items.Add("I08 Otra maquinaria y equipo")
            cmbUsoCfdi.Items.Add("D01 Honorarios médicos, dentales y gastos hospitalarios")
            cmbUsoCfdi.Items.Add("D02 Gastos médicos por incapacidad o discapacidad")
            cmbUsoCfdi.Items.Add("D03 Gastos funerales")
            cmbUsoCfdi.Items.Add("D04 Donativos")
            cmbUsoCfdi.Items.Add("D05 Intereses reales efectivamente pagados por créditos hipotecrios (casa habitación")
            cmbUsoCfdi.Items.Add("D06 Aportaciones voluntarias al SAR")
            cmbUsoCfdi.Items.Add("D07 Primas por seguros de gastos médicos")
            cmbUsoCfdi.Items.Add("D08 Gastos de transportación escolar obligatoria")
            cmbUsoCfdi.Items.Add("D09 Depósitos en cuentas para el ahorro, primas que tengan con base planes de pensiones")
            cmbUsoCfdi.Items.Add("D10 Pagos por servicios educativos (colegiaturas)")
            cmbUsoCfdi.Items.Add("P01 Por definir")
        Else
            cmbForPag.Items.Clear()
            cmbForPag.Items.Add("PAGO EN UNA SOLA EXHIBICION")
            cmbForPag.Items.Add("PAGO EN PARCIALIDADES")
            cmbMetPag.Items.Clear()
            cmbMetPag.Items.Add("Efectivo")
            cmbMetPag.Items.Add("Tarjeta de Crédito")
            cmbMetPag.Items.Add("Tarjeta de Débito")
            cmbMetPag.Items.Add("Cheque nominativo")
            cmbMetPag.Items.Add("Transferencia electrónica de fondos")
            cmbMetPag.Items.Add("Tarjeta de Servicio")
            cmbMetPag.Items.Add("Otros")
            cmbMetPag.Items.Add("Monedero Electrónico")
            cmbMetPag.Items.Add("Dinero electrónico")
            cmbMetPag.Items.Add("Vales de despensa")
            cmbUsoCfdi.Items.Clear()
            cmbUsoCfdi.Items.Add("G01 Adquisición de mercancías")
            cmbUsoCfdi.Items.Add("G02 Devoluciones,descuentos o bonificaciones")
            cmbUsoCfdi.Items.Add("G03 Gastos en general")
            cmbUsoCfdi.Items.Add("I01 Construcciones")
            cmbUsoCfdi.Items.Add("I02 Mobiliario y equipo de oficina por inversiones")
            cmbUsoCfdi.Items.Add("I03 Equipo de transporte")
            cmbUsoCfdi.Items.Add("I04 Equipo de computo y accesorios")
            cmbUsoCfdi.Items.Add("I05 Dados, troquels, moldes, matrices y herramental")
            cmbUsoCfdi.Items.Add("I06 Comunicaciones telefónicas")
            cmbUsoCfdi.Items.Add("I07 Comunicaciones satelitales")
            cmbUsoCfdi.Items.Add("I08 Otra maquinaria y equipo")
            cmbUsoCfdi.Items.Add("D01 Honorarios médicos, dentales y gastos hospitalarios")
            cmbUsoCfdi.Items.Add("D02 Gastos médicos por incapacidad o discapacidad")
            cmbUsoCfdi.Items.Add("D03 Gastos funerales")
            cmbUsoCfdi.Items.Add("D04 Donativos")
            cmbUsoCfdi.Items.Add("D05 Intereses reales efectivamente pagados por créditos hipotecrios (casa habitación")
            cmbUsoCfdi.Items.Add("D06 Aportaciones voluntarias al SAR")
            cmbUsoCfdi.Items.Add("D07 Primas por seguros de gastos médicos")
            cmbUsoCfdi.Items.Add("D08 Gastos de transportación escolar obligatoria")
            cmbUsoCfdi.Items.Add("D09 Depósitos en cuentas para el ahorro, primas que tengan con base planes de pensiones")
            cmbUsoCfdi.Items.Add("D10 Pagos por servicios educativos (colegiaturas)")
            cmbUsoCfdi.Items.Add("P01 Por definir")
        End If
    End Sub

    ''' <summary>
    ''' Fills the tax-regime box with coded entries. It clears the box first, so it can be called
    ''' more than once.
    ''' </summary>
    Private Sub Carga_Combo()
        cmbRegFis.Items.Clear()
        cmbRegFis.Items.Add("601 General de Ley Personas Morales")
        cmbRegFis.Items.Add("603 Personas Morales con Fines no Lucrativos")
        cmbRegFis.Items.Add("605 Sueldos y Salarios e Ingresos Asimilables a Salarios")
        cmbRegFis.Items.Add("606 Arrendamiento")
        cmbRegFis.Items.Add("607 Régimen de Enajenacion o Adquisición de Bienes")
        cmbRegFis.Items.Add("608 Demás ingresos")
        cmbRegFis.Items.Add("609 Consolidación")
        cmbRegFis.Items.Add("610 Residentes en el Extranjero sin Establecimiento Permanente en México")
        cmbRegFis.Items.Add("611 Ingresos por Dividendos (socios y accionistas)")
        cmbRegFis.Items.Add("612 Personas Físicas con Actividades Empresariales y Profesionales")
        cmbRegFis.Items.Add("614 Ingresos por intereses")
        cmbRegFis.Items.Add("615 Régimen de los ingresos por obtencion de premios")
        cmbRegFis.Items.Add("616 Sin obligaciones fiscales")
        cmbRegFis.Items.Add("620 Sociedades Cooperativas de Producción que optan por diferir sus ingresos")
        cmbRegFis.Items.Add("621 Incorporación Fiscal")
        cmbRegFis.Items.Add("622 Actividades Agrícolas, Ganaderas, Silvícolas y Pequeras")
        cmbRegFis.Items.Add("623 Opcional para Grupos de Sociedades")
        cmbRegFis.Items.Add("624 Coordinados")
        cmbRegFis.Items.Add("625 Régimen de las Actividades Empresariales con ingresos a través de Plataformas Tecnológicas")
        cmbRegFis.Items.Add("626 Régimen Simplificado de Confianza")
    End Sub

    Private Sub txtCveSat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCveSat.TextChanged
        ' The lookup runs only at full length, so no query is made while a partial code is being
        ' typed.
        If Len(txtCveSat.Text) = txtCveSat.MaxLength Then
            Leer_BancoSat()
            If bolExisteBanSat = False Then
                Beep()
                ErrorProv.SetError(txtCveSat, "No existe el banco SAT")
                txtCveSat.Focus()
            Else
                ErrorProv.SetError(txtCveSat, "")
                txtNom.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets bolExisteBanSat and, on a hit, puts column 1 into lblCveSat and mNomBcoEmi and column 3
    ''' into mRfcBcoEmi. A column that cannot be read as a string becomes empty through its own
    ''' catch. Any other error is shown in a message box and leaves the flag False.
    ''' </summary>
    Private Sub Leer_BancoSat()
        Try
            ' The flag is reset first, so a failed query or an empty result reads as "not found".
            bolExisteBanSat = False
            cnnBDOpeSat.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSat.Open()
            strBanSat = "SELECT * FROM OpeSatBan WHERE OpeSatBan_Cve = " & PreparaStr(txtCveSat.Text)
            cmdBanSat = New SqlClient.SqlCommand(strBanSat, cnnBDOpeSat)
            dapBanSat.SelectCommand = New SqlClient.SqlCommand(strBanSat, cnnBDOpeSat)
            darBanSat = cmdBanSat.ExecuteReader
            If darBanSat.HasRows = True Then
                If darBanSat.Read = True Then
                    Try
                        mNomBcoEmi = darBanSat.GetString(1).Trim
                    Catch ex As Exception
                        mNomBcoEmi = ""
                    End Try
                    lblCveSat.Text = mNomBcoEmi
                    Try
                        mRfcBcoEmi = darBanSat.GetString(3).Trim
                    Catch ex As Exception
                        mRfcBcoEmi = ""
                    End Try
                    bolExisteBanSat = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' The command is disposed, then the reader closed, then the connection closed and
            ' disposed. The connection string is set again on every call before Open.
            If cmdBanSat IsNot Nothing Then cmdBanSat.Dispose()
            dapBanSat.Dispose()
            If darBanSat IsNot Nothing Then darBanSat.Close()
            cnnBDOpeSat.Close()
            cnnBDOpeSat.Dispose()
        End Try
    End Sub

    Private Sub cmsBancosSat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsBancosSat.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            ' mBco is set before the dialog opens, and the chosen key is read afterward from
            ' mCveBcoSat.
            mBco = 1
            Dim frm As New frmCxc_ConsultaBcoSat
            frm.ShowDialog()
            ' Assigning the key raises txtCveSat_TextChanged, which may already run the bank
            ' lookup and move the focus before this handler continues.
            txtCveSat.Text = mCveBcoSat
            mCveBcoSatRec = mCveBcoSat
            mCveSat = txtCveSat.Text
            ' An empty key means nothing was chosen, so the focus returns to the key box. Any
            ' exception in this handler is swallowed.
            If mCveSat = "" Then
                txtCveSat.Focus()
                Exit Sub
            End If
            txtCveSat.Text = mCveSat
            txtCtaBan.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ConsultarAgentesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConsultarAgentesToolStripMenuItem.Click
        Dim frm As New frmCxc_ConsultarAgentes
        frm.ShowDialog()
        ' An empty modClaveAge means the dialog returned no agent, so txtAge is left unchanged.
        If modClaveAge = "" Then
            txtAge.Focus()
            Exit Sub
        End If
        txtAge.Text = modClaveAge
    End Sub

    Private Sub txtAge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAge.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Left-pads with zeros to 4 characters, so "7" becomes "0007". The change raises
            ' txtAge_TextChanged, which runs the agent lookup once the length equals MaxLength.
            txtAge.Text = StrDup(4 - Len(txtAge.Text), "0") & txtAge.Text
        End If
    End Sub

    Private Sub txtAge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAge.KeyPress
        ' Enter, Tab and Escape are marked handled so they insert nothing. Other digits and
        ' control keys such as Backspace pass through, and every other key is blocked.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtAge_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAge.KeyUp
        ' Up or Escape moves back to the previous field, txtCorp.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then txtCorp.Focus()
    End Sub

    Private Sub txtAge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAge.TextChanged
        ' Same full-length pattern as the SAT bank code. On a hit the focus moves to txtCtaPag,
        ' and on a miss the box is flagged.
        If Len(txtAge.Text) = txtAge.MaxLength Then
            Leer_Agente()
            If bolExisteAge = False Then
                Beep()
                ErrorProv.SetError(txtAge, "No existe el agente")
                txtAge.Focus()
            Else
                ErrorProv.SetError(txtAge, "")
                txtCtaPag.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets bolExisteAge and, on a hit, writes column 1 to lblAge. lblAge is written only on a hit,
    ''' so after a miss it keeps its previous text. Errors are shown in a message box.
    ''' </summary>
    Private Sub Leer_Agente()
        Try
            bolExisteAge = False
            cnnBDOpeAge.ConnectionString = modstrcnnBDOpe
            cnnBDOpeAge.Open()
            strAge = "SELECT * FROM OpeAge WHERE OpeAge_Cve = " & PreparaStr(txtAge.Text)
            cmdAge = New SqlClient.SqlCommand(strAge, cnnBDOpeAge)
            dapAge.SelectCommand = New SqlClient.SqlCommand(strAge, cnnBDOpeAge)
            darAge = cmdAge.ExecuteReader
            If darAge.HasRows = True Then
                If darAge.Read = True Then
                    Try
                        lblAge.Text = darAge.GetString(1).Trim
                    Catch ex As Exception
                    End Try
                    bolExisteAge = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdAge IsNot Nothing Then cmdAge.Dispose()
            dapAge.Dispose()
            If darAge IsNot Nothing Then darAge.Close()
            cnnBDOpeAge.Close()
            cnnBDOpeAge.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the client whose key is in the shared strCveX, so the caller must set it first. On
    ''' a hit, this sets strNom, intTabIva and strGrupo and may change chkFacSem. Unlike the other
    ''' readers, this one swallows errors without a message, so a failure shows only as bolExiCliRfc
    ''' being False.
    ''' </summary>
    Private Sub Leer_CliRfc()
        Try
            bolExiCliRfc = False
            cnnBDCli.ConnectionString = modstrcnnBDRfc
            cnnBDCli.Open()
            strCli = "SELECT * FROM RfcClientes WHERE RfcClientes_Cli = " & PreparaStr(strCveX)
            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows = True Then
                If darCli.Read = True Then
                    Try
                        strNom = darCli.GetString(3).Trim
                    Catch ex As Exception
                        strNom = ""
                    End Try
                    Try
                        ' Column 12 goes through CInt. A value that is null or not numeric gives
                        ' 0.
                        intTabIva = CInt(darCli.GetString(12))
                    Catch ex As Exception
                        intTabIva = 0
                    End Try
                    Try
                        strGrupo = darCli.GetString(13).Trim
                    Catch ex As Exception
                        strGrupo = "000"
                    End Try
                    ' strGrupo must be exactly three characters, or it falls back to "000". For
                    ' example, "25" becomes "000" and unchecks chkFacSem.
                    If Len(strGrupo) <> 3 Then
                        strGrupo = "000"
                    End If
                    ' The first group character drives chkFacSem: "0" unchecks it and "1" checks
                    ' it. Any other first character leaves the box as it was, so "1A2" checks it
                    ' and "2A2" leaves it alone.
                    Select Case Mid(strGrupo, 1, 1)
                        Case "0"
                            chkFacSem.Checked = False
                        Case "1"
                            chkFacSem.Checked = True
                    End Select
                    bolExiCliRfc = True
                End If
            End If
        Catch ex As Exception
        Finally
            If cmdCli IsNot Nothing Then cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub
End Class
End Namespace
