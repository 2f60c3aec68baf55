' Captures a batch of consecutive receivable charges for one client, optionally preceded by an
' advance document, and saves them as separate records. Data entry is a guided chain: client code,
' then movement type, then advance document and amounts, with each field's handlers padding,
' validating and moving focus to the next field. Escape or Up steps back and clears the later
' fields. Proceso_GrabarCargosMultiples confirms with the user, saves the advance and then one
' charge per counter value, and writes an audit entry. The handlers share form-level fields such
' as strNatu, intDias, strNumA and bolExisteDoc.
Imports System
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace WelnoNo
Partial Public Class frmCxc_MovimientosMult
    Inherits System.Windows.Forms.Form

#Region "Declacion de variables del Formulario frmCxc_MovimientosMult "

#End Region

#Region "Procedimientos del Formulario frmCxc_MovimientosMult"

	Private Sub frmCxc_MovimientosMult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Picks the Program Files folder into strPf; a 64-bit process reports AMD64 and is pointed
        ' at the x86 folder instead.
        strPf = Environment.GetEnvironmentVariable("processor_architecture")
        If strPf = "AMD64" Then strPf = Environment.GetEnvironmentVariable("programfiles(x86)") _
        Else strPf = Environment.GetEnvironmentVariable("programfiles")

        ' Setup order matters: the connection comes first, then the combos are filled, and only
        ' then does Inicializar_Campos reset the fields and the SelectedIndex assignments below
        ' run.
        Msg_Error()
        Conexion_a_Contabilidad()
        Cargar_cmbNum()
        Cargar_cmbNumA()
        Cargar_cmbDias()
        Inicializar_Campos()
        Carga_controles()
        Autoriza_Opciones()

        NuevoToolStripButton.Enabled = False
		intLoad = 0

		intLoad = 1

		' Sets the default charge count and the advance suffix; both combos must already be loaded
		' by the Cargar_ calls above, or setting the index throws.
		cmbNum.SelectedIndex = 11
		cmbNumA.SelectedIndex = 0
		cmbNumA.Enabled = False
		txtDoc.Enabled = False
		txtCli.Enabled = True

		'Controles para el pnlControls
		Dim cm = New claseResizeForm
		cm.ResizeForm(Me, mWidht, mHeight)
		Me.CenterToScreen()

        Dim oLogoSierra = New claseLogoSierra
        oLogoSierra.clase_ExhibeLogo()
        ' A logo or icon that fails to load is ignored, so the form still opens.
        Try : PicLogo.Image = oLogoSierra.clase_picLogo1c : Catch ex As Exception : End Try
        Try : Me.Icon = oLogoSierra.clase_icon : Catch ex As Exception : End Try

        txtCli.Focus()
    End Sub

    Private Sub frmCxc_MovimientosMult_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' Validates the entry, rechecks whether the document exists, asks for confirmation and, on
    ''' Yes, saves the advance and each charge before resetting the form for the next client.
    ''' </summary>
    Private Sub Proceso_GrabarCargosMultiples()
        If ValidaCampos() = False Then Exit Sub 'si el proceso de validacion de campos regresa un False no permite continuar

        strNum = cmbNum.SelectedItem
        strClave = txtDoc.Text.Trim & strNum 'Para obtener toda la clave de folio concatenando el tipo de mov y el numero de folio del combo
        strDocX = txtDoc.Text

        ' Movement type "0" requires a new document number and type "1" requires an existing one
        ' for this client; either failure flags txtDoc and stops before anything is saved.
        Select Case strNatu
            Case "0"
                strDoc = "SELECT * FROM vwDoc WHERE aDoc = " & PreparaStr(txtDocA.Text.Trim)
                Leer_Doc()
                If bolExisteDoc = True Then
                    Beep() : ErrorProv.SetError(txtDoc, "El documento ya existe") : txtDoc.Focus() : Exit Sub
                End If
            Case "1"
                strDoc = "SELECT * FROM vwDoc WHERE aDoc = " & PreparaStr(txtDocA.Text.Trim) & " AND aCli = " & PreparaStr(txtCli.Text)
                Leer_Doc()
                If bolExisteDoc = False Then
                    Beep() : ErrorProv.SetError(txtDoc, "El documento_numero_cliente no existe") : txtDoc.Focus() : Exit Sub
                End If
        End Select

        ' An empty advance amount means charges only; otherwise the advance counts as one more
        ' document, so 12 selected charges with an advance are announced as 13.
        If txtImpA.Text = "" Then
            intDocs = Val(cmbNum.SelectedItem.ToString)
            Respuesta = MessageBox.Show("Esta solicitando registrar: " & vbCr & txtCli.Text & " " & lblCli.Text & "  -  " & dtpFec.Value.ToShortDateString & vbCr & vbCr & cmbNum.SelectedItem.ToString & " Documentos de " & txtImp.Text & ", con vencimiento a partir del " & dtpVen.Value.ToShortDateString & "." & vbCr & "Sin anticipo.", "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) 'Abre cuadro de dialogo para pedir confirmacion
        Else
            intDocs = Val(cmbNum.SelectedItem.ToString) + 1
            Respuesta = MessageBox.Show("Esta solicitando registrar " & intDocs & " Documentos:" & vbCr & vbCr & txtCli.Text & " " & lblCli.Text & "  -  " & dtpFec.Value.ToShortDateString & vbCr & "Anticipo por " & txtImpA.Text & ", con vencimiento el " & dtpVenA.Value.ToShortDateString & ", y" & vbCr & cmbNum.SelectedItem.ToString & " Documentos de " & txtImp.Text & ", con vencimientos a partir del " & dtpVen.Value.ToShortDateString & ".", "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) 'Abre cuadro de dialogo para pedir confirmación
        End If

        ' Keeps the announced total, because intDocs is reset below to the charge count alone; the
        ' audit text uses intDocum.
        intDocum = intDocs
        ' DialogResult.Yes and MsgBoxResult.Yes share the same value, so this comparison matches
        ' the Yes button.
        If Respuesta = MsgBoxResult.Yes Then 'anticipo -----------------
            strClavePol = ""
            ' The advance key is the document number plus the suffix that txtDocA_TextChanged
            ' stored in strNumA from cmbNumA.
            strClave = txtDocA.Text.Trim & strNumA
            If txtImpA.Text <> "" Then
                ' Dates are stored as yyyyMMdd strings; Grabar_DocA reads strClave, strFechaG and
                ' strFechaG2 as they are set here.
                strFechaG = Format(CDate(dtpFecA.Text), "yyyyMMdd").ToString 'Formatea la fecha para guardarlo
                strFechaG2 = Format(CDate(dtpVenA.Text), "yyyyMMdd").ToString 'Formatea la fecha para guardarlo
                Grabar_DocA()
            End If

            intDocs = Val(cmbNum.SelectedItem.ToString)

            datFec = dtpFec.Value.Date
            datVen = dtpVen.Value.Date

            'cargos ------------
            strFechaG = Format(CDate(dtpFec.Text), "yyyyMMdd").ToString 'Formatea la fecha para guardarlo

            For intDoc = 1 To intDocs
                ' Pads the counter to two digits, so charge 3 gets key suffix "03" and charge 12
                ' gets "12"; each charge key is the shared document number plus this suffix.
                strNumTem = StrDup(2 - Len(intDoc.ToString), "0") & intDoc.ToString
                strClave = txtDoc.Text.Trim & strNumTem

                ' When position 15 of modVecCxc is "1", the description leaves out the client
                ' name; otherwise the name is appended.
                If Mid(modVecCxc, 15, 1) = "1" Then
                    strDesc = lblTip.Text.Trim & " " & txtDoc.Text.Trim & "/" & strNumTem
                Else
                    strDesc = lblTip.Text.Trim & " " & txtDoc.Text.Trim & "/" & strNumTem & " " & lblCli.Text.Trim
                End If

                ' Monthly method: charge 1 falls due on the first due date and charge 3 two months
                ' later; AddMonths moves a day past the month's end to that month's last day.
                If rad1.Checked = True Then
                    datTem = datVen.AddMonths(intDoc - 1)
                    strFechaG2 = Format(datTem.Date, "yyyyMMdd").ToString 'Formatea la fecha para guardarlo
                Else
                    ' Credit-days method: with 30 selected, charge 1 falls due 30 days after the
                    ' first due date and charge 2 60 days after it, so unlike the monthly method
                    ' no charge falls on the first due date itself.
                    datTem = datVen.AddDays(intDoc * cmbDias.SelectedItem)
                    strFechaG2 = Format(datTem.Date, "yyyyMMdd").ToString 'Formatea la fecha para guardarlo
                End If

                ' Grabar_Doc saves one charge from the strClave, strDesc and date strings prepared
                ' in this pass.
                Grabar_Doc()
            Next

            ' Derives the count for the audit text from the combo position: index 11 becomes "11",
            ' then 12; the zero padding is dropped by Val.
            strNumTem = StrDup(2 - Len(cmbNum.SelectedIndex.ToString), "0") & cmbNum.SelectedIndex.ToString
            strNumTem = (Val(strNumTem) + 1).ToString
            If rad1.Checked = True Then
                strMsg = "Método: Día del mes"
            Else
                strMsg = "Método: Días de crédito"
            End If

            strTipo = "A"

            ' The audit text lists the advance as "1/amount" only when one was entered, followed
            ' by count/amount for the charges and the due-date method.
            If txtImpA.Text = "" Then
                strActividad = "Alta: " & intDocum & " documentos, " & txtDocA.Text.Trim & ", " & dtpFecA.Value.ToShortDateString & ", " & strNumTem & "/" & txtImp.Text & ", " & txtCli.Text.Trim & "  " & lblCli.Text.Trim & ".   " & strMsg
            Else
                strActividad = "Alta: " & intDocum & " documentos, " & txtDocA.Text.Trim & ", " & dtpFecA.Value.ToShortDateString & ", 1/" & txtImpA.Text & ", " & strNumTem & "/" & txtImp.Text & ", " & txtCli.Text.Trim & "  " & lblCli.Text.Trim & ".   " & strMsg
            End If

			' Called once strTipo and strActividad are filled, after all documents have been
			' saved.
			Registra_seguridad()

			Beep()

			Inicializar_Campos()
			NuevoToolStripButton.Enabled = False
			txtCli.Enabled = True : txtCli.Focus()
		End If

    End Sub

#End Region

    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        ' The lookup runs only when the text reaches MaxLength; on success the client field locks,
        ' balances are shown and entry moves on to the movement type.
        If Len(txtCli.Text) = txtCli.MaxLength Then 'campo obligatorio, si la longitud del campo es menor a la longitud maxima no permite que se salga del campo
            Leer_Cli()
			If bolExisteCli = True Then
				txtCli.Enabled = False
				txtTip.Enabled = True
				ErrorProv.SetError(txtCli, "")
				Exhibe_Saldos2()
				txtTip.Focus()
			Else
				Beep()
				ErrorProv.SetError(txtCli, "El cliente no existe")
				txtCli.Focus()
			End If
		End If
    End Sub

    Private Sub txtCli_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCli.Text) <> 0 Then
                ' Left-pads with zeros to five characters, so "42" becomes "00042"; this is what
                ' lets TextChanged reach full length and run the client lookup.
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If
    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        ' Enter, Tab and Escape are consumed here because KeyDown and KeyUp handle navigation;
        ' apart from these, only digits and control keys reach the box.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
		ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

		Else
            e.Handled = True
		End If
    End Sub

    Private Sub txtTip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTip.TextChanged
        ' strNatu, filled by the type lookup, decides the path: "0" opens the advance and charge
        ' fields, while "1" is refused because this form only records charges.
        If Len(txtTip.Text) = txtTip.MaxLength Then 'campo obligatorio, si la longitud del campo es menor a la longitud maxima no permite que se salga del campo
            Leer_Tip()
			If bolExisteTip = True Then
				Select Case strNatu
					Case "0"
						txtTip.Enabled = False
						txtDocA.Enabled = True
						txtImpA.Enabled = True
						dtpFecA.Enabled = True
						dtpVenA.Enabled = True
						txtDias.Enabled = True
						txtDesA.Enabled = True

						txtDoc.Enabled = False
						cmbNum.Enabled = True
                        txtImp.Enabled = True
                        dtpFec.Enabled = True
                        dtpVen.Enabled = True
                        cmbDias.Enabled = True
                        ' Default credit days come from intDias: a value of 30 selects combo index
                        ' 29, and zero or less selects the first item.
                        If intDias > 0 Then cmbDias.SelectedIndex = intDias - 1 Else cmbDias.SelectedIndex = 0
                        txtDes.Enabled = True

                        ' The charge dates restart at today, with the first due date intDias days
                        ' ahead or today when intDias is not positive.
                        dtpFec.Value = Today.Date.ToShortDateString
                        If intDias > 0 Then dtpVen.Value = Today.AddDays(intDias).ToShortDateString Else dtpVen.Value = Today.ToShortDateString
                        txtDias.Text = ""

                        ErrorProv.SetError(txtTip, "")
                        txtUuid.Enabled = True
						txtDocA.Focus()
					Case "1"
						Beep()
						ErrorProv.SetError(txtTip, "Sólo se permiten cargos.")
						txtTip.Enabled = True
						txtTip.Focus()
                        txtUuid.Enabled = False
                End Select

            Else
                Beep()
                ErrorProv.SetError(txtTip, "El tipo de cargo, no existe")
                txtTip.Focus()
            End If
        End If
    End Sub

    Private Sub txtTip_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTip.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtTip.Text) <> 0 Then
                ' Left-pads the type code to three digits, e.g. "7" becomes "007", so TextChanged
                ' can run the type lookup.
                txtTip.Text = StrDup(3 - Len(txtTip.Text), "0") & txtTip.Text
            Else
                txtTip.Focus()
            End If
        End If
    End Sub

    Private Sub txtTip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTip.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Going back from the type clears the whole form and returns to the client code.
    ''' </summary>
    Private Sub txtTip_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTip.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_Campos()
            txtCli.Enabled = True : txtCli.Focus()
        End If
    End Sub

    Private Sub txtTca_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        ' Text that cannot be parsed, and zero, both fall back to an exchange rate of 1, which is
        ' then shown with four decimals.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
			Try
				decTca = CDec(txtTca.Text)
			Catch ex As Exception
				decTca = 1
            End Try
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "#,##0.0000")
            txtDoc.Focus()
        End If
    End Sub

    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
		If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
			e.Handled = True
		ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

		Else
			e.Handled = True
		End If
	End Sub

    Private Sub txtDocA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDocA.TextChanged
		' Longer than modintDigDoc is rejected with no lookup; only an exact-length number is
		' checked.
		If Len(txtDocA.Text) > modintDigDoc Then 'campo obligatorio, si la longitud del campo es menor a la longitud maxima no permite que se salga del campo
			Beep()
            ErrorProv.SetError(txtDocA, "No debe se mayor a " & modintDigDoc)
            Exit Sub
        ElseIf Len(txtDocA.Text) = modintDigDoc Then 'campo obligatorio, si la longitud del campo es menor a la longitud maxima no permite que se salga del campo
#Region "Para Modulo de Cargos Multiples"
			strNumA = cmbNumA.SelectedItem
            strClaveA = txtDocA.Text.Trim & strNumA 'Para obtener toda la clave de folio concatenando el tipo de mov y el numero de folio del combo

            ' Same existence rule as in the save routine: a new number for type "0", an existing
            ' one for this client for type "1". A failure leaves focus here and skips filling the
            ' descriptions.
            Select Case strNatu
                Case "0"
                    strDoc = "SELECT * FROM vwDoc WHERE aDoc = " & PreparaStr(txtDocA.Text.Trim)
                    Leer_Doc()
                    If bolExisteDoc = True Then
                        Beep() : ErrorProv.SetError(txtDocA, "El documento ya existe") : txtDocA.Focus() : Exit Sub
                    Else
                        ErrorProv.SetError(txtDocA, "") : txtImpA.Focus()
                    End If
                Case "1"
                    strDoc = "SELECT * FROM vwDoc WHERE aDoc = " & PreparaStr(txtDocA.Text.Trim) & " AND aCli = " & PreparaStr(txtCli.Text)
                    Leer_Doc()
                    If bolExisteDoc = True Then
                        ErrorProv.SetError(txtDocA, "") : txtImpA.Focus()
                    Else
                        Beep() : ErrorProv.SetError(txtDocA, "El documento_numero_cliente no existe") : txtDocA.Focus() : Exit Sub
                    End If
                    txtImpA.Focus()
                Case Else
                    txtImpA.Focus()
            End Select

            ' Prefills both descriptions from the document number and combo suffixes, adding the
            ' client name unless position 15 of modVecCxc is "1".
            If Mid(modVecCxc, 15, 1) = "1" Then
                txtDesA.Text = "ANTICIPO " & txtDocA.Text.Trim & "/" & cmbNumA.SelectedItem.ToString
                txtDes.Text = lblTip.Text & " " & txtDoc.Text.Trim & "/" & cmbNum.SelectedItem.ToString
            Else
                txtDesA.Text = "ANTICIPO " & txtDocA.Text.Trim & "/" & cmbNumA.SelectedItem.ToString & " " & lblCli.Text.Trim
                txtDes.Text = lblTip.Text & " " & txtDoc.Text.Trim & "/" & cmbNum.SelectedItem.ToString & " " & lblCli.Text.Trim
            End If

            ' The charges reuse the advance's document number and differ from it only by their key
            ' suffix.
            txtDoc.Text = txtDocA.Text
            txtDoc.Enabled = False
            txtImpA.Focus()
#End Region

        End If
    End Sub

    Private Sub txtDocA_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDocA.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
			If Len(txtDocA.Text) <> 0 Then
				' Pads with zeros up to modintDigDoc, so TextChanged can check the number; a
				' longer entry is left as it is.
				If Len(txtDocA.Text) <= modintDigDoc Then txtDocA.Text = StrDup(modintDigDoc - Len(txtDocA.Text), "0") & txtDocA.Text
			Else
				txtImpA.Focus()
			End If
        End If
    End Sub

    Private Sub txtDocA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDocA.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDocA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDocA.KeyUp
        ' Going back from the advance document clears and disables every advance and charge field,
        ' restores the default count and 30 credit days, and turns off saving.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDocA.Text = ""
            txtImpA.Text = ""
            dtpFecA.Text = ""
            dtpVenA.Text = ""
            txtDias.Text = ""
            txtDesA.Text = ""
            cmbNumA.SelectedIndex = 0

            txtDocA.Enabled = False
            cmbNumA.Enabled = False
            txtImpA.Enabled = False
            dtpFecA.Enabled = False
            dtpVenA.Enabled = False
            txtDias.Enabled = False
            txtDesA.Enabled = False


            txtDoc.Text = ""
            txtImp.Text = "" : dtpFec.Text = "" : dtpVen.Text = "" : cmbDias.Text = "30" : txtDes.Text = ""
            cmbNum.SelectedIndex = 11
            txtDoc.Enabled = False : cmbNum.Enabled = False : txtImp.Enabled = False : dtpFec.Enabled = False : dtpVen.Enabled = False : cmbDias.Enabled = False : txtDes.Enabled = False


			txtTip.Enabled = True : txtTip.Focus()
            ActivarInactivar_Grabar(False)
        End If
    End Sub

    Private Sub txtImpA_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImpA.KeyDown
		If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
			Try
                decImpA = CDec(txtImpA.Text)
            Catch ex As Exception
                decImpA = 0
            End Try
            ' Text that cannot be parsed becomes 0 and is shown as "0.00"; an empty field stays
            ' empty, meaning no advance.
            If txtImpA.Text <> "" Then txtImpA.Text = Format(decImpA, "#,##0.00")
            ErrorProv.SetError(txtImpA, "")
			' Entry moves from the advance amount straight to the charge amount.
			txtImp.Focus()
		End If
	End Sub

	Private Sub txtImpA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImpA.KeyPress
		If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
			e.Handled = True
		ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

		Else
			e.Handled = True
		End If
	End Sub

	Private Sub txtImpA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImpA.KeyUp
		If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
			txtDocA.Focus()
		End If
	End Sub

	Private Sub dtpFecA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecA.ValueChanged
        ' The advance due date follows its issue date by intDias. intDias is then recomputed from
        ' the two pickers, which also refreshes it after setting dtpVenA fires
        ' dtpVenA_ValueChanged.
        If intDias > 0 Then dtpVenA.Value = dtpFecA.Value.Date.AddDays(intDias).ToShortDateString Else dtpVenA.Value = dtpFecA.Value.ToShortDateString

		'Calcula los días entre las dos fechas.
        Try
            ' For a day interval, DateDiff ignores the week arguments; it returns the whole days
            ' from the issue date to the due date.
            intDias = DateAndTime.DateDiff(DateInterval.Day, dtpFecA.Value, dtpVenA.Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
		Catch ex As Exception
			intDias = 0
		End Try
		txtDias.Text = intDias.ToString
		txtDias.Focus()
	End Sub

	Private Sub dtpVenA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVenA.ValueChanged
		Try
            ' Keeps txtDias and the shared intDias equal to the gap in days after the due date is
            ' picked by hand.
            intDias = DateAndTime.DateDiff(DateInterval.Day, dtpFecA.Value, dtpVenA.Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
		Catch ex As Exception
			intDias = 0
		End Try
		txtDias.Text = intDias.ToString
		txtDias.Focus()
	End Sub

    Private Sub txtDias_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDias.KeyDown
		If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
			Try
				' Unparsable text counts as zero days, which sets the advance due date to today.
				intDias = CInt(txtDias.Text)
			Catch ex As Exception
                intDias = 0
            End Try

            ' This due date is counted from today, not from dtpFecA. The ValueChanged it raises
            ' then rewrites txtDias with the gap from dtpFecA, so the two differ when the issue
            ' date is not today.
            If intDias > 0 Then dtpVenA.Value = Today.AddDays(intDias).ToShortDateString Else dtpVenA.Value = Today.ToShortDateString
            txtDesA.Focus()
        End If
    End Sub

    Private Sub txtDias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDias.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDias_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDias.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtImpA.Focus()
        End If
    End Sub

    Private Sub txtDesA_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesA.KeyDown
        ' Enter on the advance description returns to the advance amount.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtImpA.Focus()
        End If
    End Sub

    Private Sub txtDesA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesA.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            ' Going back leads to the days field for type "0" and to the advance document for type
            ' "1".
            Select Case strNatu
				Case "0"
					txtDias.Focus()
				Case "1"
					txtDocA.Focus()
			End Select
        End If
    End Sub


End Class
End Namespace
