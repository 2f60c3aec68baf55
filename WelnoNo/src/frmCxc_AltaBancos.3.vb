Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form

    Private bolFallaDatos As Boolean

    ''' <summary>
    ''' Proceso_grabar reads every field from the form and chooses an UPDATE or an INSERT from
    ''' bolExisteBan. It hands the SQL text to Actualiza_datos through strDatos, logs the change
    ''' with Registra_seguridad and then resets the screen. The INSERT has no column list, so its
    ''' fourteen values must follow the column order of ChpBan. The UPDATE sets the same fields by
    ''' name, except ChpBan_Num, which it uses as the key.
    ''' </summary>
    Private Sub Proceso_grabar()
        'Verifica que hayan expresado el nombre del banco
        If ValidaNom() = False Then
            ' A missing name stops here, before any SQL is built, and the entries stay on screen.
            txtNom.Focus()
            Exit Sub
        End If

        ' The currency flag is stored as text: "0" when rad1 is checked, and "1" for any other
        ' choice.
        If rad1.Checked = True Then 'Es moneda nacional
            strMon = "0"
        Else 'Es extranjera
            strMon = "1"
        End If

        'Prepara el número de cuenta contable
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        ' Trim only removes spaces at the ends. For example, "1100", "0001", "" and "" give "1100
        ' 0001  ", which becomes "1100 0001". A gap in the middle stays: "1100", "", "0002", ""
        ' becomes "1100  0002".
        strCtaContab = strCtaContab.Trim

        'Prepara el número de cuenta contable de complemento
        strCtaComp = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
        ' With all four complement boxes empty, the three joining spaces trim away to an empty
        ' string.
        strCtaComp = strCtaComp.Trim

        'Prepara logotipo para cheques
        If Not cmbBan.SelectedItem = Nothing Then
            ' The selected item is stored as the logo text. With nothing selected, an empty string
            ' is saved.
            strLogo = cmbBan.SelectedItem
        Else
            strLogo = ""
        End If

        'Prepara si es banco nacional o extranjero
        Select Case cmbNalExt.SelectedIndex
            Case 0
                strNalExt = "N"
            Case 1
                strNalExt = "E"
        End Select

        Try
            ' bolExisteBan decides between UPDATE and INSERT. A successful insert sets it to True.
            If bolExisteBan = True Then
                'Prepara Update
                strBan = "UPDATE ChpBan SET ChpBan_Nom = " & PreparaStr(txtNom.Text.Trim) & _
                    " ,ChpBan_Suc = " & PreparaStr(txtSuc.Text.Trim) & _
                    " ,ChpBan_CtaBco = " & PreparaStr(txtCtaBan.Text.Trim) & _
                    " ,ChpBan_CtaCnt = " & PreparaStr(strCtaContab) & _
                    " ,ChpBan_Fol = " & PreparaStr(txtFol.Text.Trim) & _
                    " ,ChpBan_Mon = " & PreparaStr(strMon) & _
                    " ,ChpBan_CtaCom = " & PreparaStr(strCtaComp) & _
                    " ,ChpBan_DigFol = " & PreparaStr(txtDig.Text) & _
                    " ,ChpBan_Logo = " & PreparaStr(strLogo) & _
                    " ,ChpBan_Che = " & PreparaStr(txtForChe.Text) & _
                    " ,ChpBan_MaxMov = " & PreparaStr(CStr(nudMaxMov.Value)) & _
                    " ,ChpBan_SatCveBan = " & PreparaStr(txtCveSat.Text) & _
                    " ,ChpBan_NalExt = " & PreparaStr(strNalExt) & _
                    " WHERE ChpBan_Num = " & PreparaStr(txtBan.Text)
                dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCnt)
                'Actualiza datos
                strDatos = strBan
                ' Actualiza_datos runs strDatos on its own connection and command. On error it
                ' shows its own message and raises bolFallaDatos.
                Actualiza_datos()
                ' Leaving here still runs the Finally block. It skips the audit entry, the beep
                ' and Proceso_cancelar, so the user's entries stay on screen.
                If bolFallaDatos Then Exit Sub
                'Registra seguridad
                strTipo = "M"
                ' strTipo and strActividad are shared fields that Registra_seguridad reads. This
                ' branch uses "M", the insert uses "A" and the delete uses "B".
                strActividad = "Modificación: Banco, " & txtBan.Text & ", " & txtNom.Text
                Registra_seguridad()
                Beep()
            Else
                'Prepara Insert
                strBan = "INSERT INTO ChpBan VALUES (" & _
                    PreparaStr(txtBan.Text) & "," & _
                    PreparaStr(txtNom.Text.Trim) & "," & _
                    PreparaStr(txtSuc.Text.Trim) & "," & _
                    PreparaStr(txtCtaBan.Text.Trim) & "," & _
                    PreparaStr(strCtaContab) & "," & _
                    PreparaStr(txtFol.Text.Trim) & "," & _
                    PreparaStr(strMon) & "," & _
                    PreparaStr(strCtaComp) & "," & _
                    PreparaStr(txtDig.Text) & "," & _
                    PreparaStr(strLogo) & "," & _
                    PreparaStr(txtForChe.Text) & "," & _
                    PreparaStr(CStr(nudMaxMov.Value)) & "," & _
                    PreparaStr(txtCveSat.Text) & "," & _
                    PreparaStr(strNalExt) & ")"
                dapBan.InsertCommand = New SqlCommand(strBan, cnnBDCnt)
                'Actualiza datos
                strDatos = strBan
                Actualiza_datos()
                If bolFallaDatos Then Exit Sub
                ' Marking the bank as existing means any later save in this state updates the row
                ' instead of inserting it again.
                bolExisteBan = True
                'Registra seguridad
                strTipo = "A"
                strActividad = "Alta: Banco, " & txtBan.Text & ", " & txtNom.Text
                Registra_seguridad()
                Beep()
            End If
        Catch ex As Exception
            ' Err.Number and Err.Description reflect the exception just caught. After this
            ' message, execution still reaches Proceso_cancelar, so the screen is cleared.
            MessageBox.Show("Error al grabar banco: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on every path, including the early Exit Sub after a failed update.
            dapBan.Dispose()
        End Try

        'Prepara pantalla para nuevo ingreso
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Proceso_cancelar clears and disables the fields, then leaves only the bank number box
    ''' enabled and focused, ready for the next key.
    ''' </summary>
    Private Sub Proceso_cancelar()
        'Prepara ventana para nuevo ingreso
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        txtBan.Enabled = True
        txtBan.Focus()
    End Sub

    ''' <summary>
    ''' Proceso_borrar deletes the bank keyed by txtBan only after a Yes answer. Any other answer
    ''' skips straight to Proceso_cancelar.
    ''' </summary>
    Private Sub Proceso_borrar()
        'Verifica que realmente quiera borrar el registro
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = MsgBoxResult.Yes Then
            Try
                'Prepara Delete
                strBan = "DELETE ChpBan WHERE ChpBan_Num = " & PreparaStr(txtBan.Text)
                ' The row is chosen only by the number in txtBan, so the delete removes every
                ' ChpBan row with that number.
                dapBan.DeleteCommand = New SqlCommand(strBan, cnnBDCnt)
                'Actualiza datos
                strDatos = strBan
                Actualiza_datos()
                ' After a failed delete, no audit entry is written and the screen is not reset.
                If bolFallaDatos Then Exit Sub
                'Registra seguridad
                strTipo = "B"
                strActividad = "Baja: Banco, " & txtBan.Text & ", " & txtNom.Text
                Registra_seguridad()
                Beep()
            Catch ex As Exception
                ' Unlike the save path, this shows only the exception message, with no Err code or
                ' title.
                MessageBox.Show(ex.Message.ToString)
            Finally
                dapBan.Dispose()
            End Try
        End If

        'Prepara ventana para nuevo ingreso
        Proceso_cancelar()

    End Sub

    ''' <summary>
    ''' Actualiza_datos executes whatever SQL text is in strDatos against cnnBDCnt. Callers must
    ''' fill strDatos first and check bolFallaDatos afterwards.
    ''' </summary>
    Private Sub Actualiza_datos()
        ' Resetting the flag keeps a failure from an earlier call from stopping this one.
        bolFallaDatos = False
        Try
            ' The connection string is assigned before every Open, so each call starts from
            ' modstrcnnBDCnt.
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCnt)
            ' The affected row count is ignored. An UPDATE or DELETE that matches no row is not
            ' treated as a failure.
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            bolFallaDatos = True
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The command is disposed and the connection is closed and disposed on every path, so
            ' each call opens a fresh connection.
            cmdDatos.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    'Van todos los textboxes de cuenta contable
    Private Sub txtCc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        ' TextChanged fires on every character, so the lookup runs only once the box is full.
        ' Leer_NomCta runs strNomCta and leaves the account name in strCtaM123. strCtaContab is
        ' shared scratch here; Proceso_grabar rebuilds it from all four boxes before saving.
        If Len(txtCc1.Text) = txtCc1.MaxLength Then
            strCtaContab = txtCc1.Text
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            ' Comparing a String with Nothing treats Nothing as "", so an empty name also counts
            ' as not found.
            If strCtaM123 <> Nothing Then
                lblMayor.Text = strCtaM123.Trim
                txtCc2.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The rejected digits stay selected, so the next keystrokes replace them.
                txtCc1.SelectAll()
                txtCc1.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            ' Enter or Down moves on only when exactly four digits are present. Otherwise focus
            ' stays in this box.
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress
        ' Enter (13), Tab (9) and Escape (27) are swallowed so they insert nothing. Navigation for
        ' those keys is handled in KeyDown and KeyUp.
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        ' Digits and control characters such as Backspace pass through, and everything else is
        ' dropped. Char.IsNumber also accepts Unicode number characters other than 0–9.
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc2.TextChanged
        If Len(txtCc2.Text) = txtCc2.MaxLength Then
            ' The lookup key is the first two segments joined by a space, for example "1100 0001",
            ' sent to sp_NomSub.
            strCtaContab = txtCc1.Text & " " & txtCc2.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub1.Text = strCtaM123.Trim
                txtCc3.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clearing the text raises TextChanged again, but a length of 0 never equals
                ' MaxLength, so no second lookup runs.
                txtCc2.Text = ""
                txtCc2.SelectAll()
                txtCc2.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyUp
        ' Up or Escape returns focus to the previous segment.
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape) Then
            txtCc1.Focus()
        End If
    End Sub

    Private Sub txtCc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            Dim X As Integer
            X = Len(txtCc2.Text)
            ' An empty second segment means the account would stop at its first segment.
            ' Leer_CtaContab loads strDesc so the refusal can name that account.
            If X = 0 Then
                strCtaContab = txtCc1.Text
                Leer_CtaContab()
                MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & "La cuenta " & txtCc1.Text & " " & strDesc & Chr(13) & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2.Focus()
            ElseIf X = 1 OrElse X = 2 OrElse X = 3 Then
                ' Short entries are left-padded with zeros: "7" becomes StrDup(3, "0") & "7" =
                ' "0007". The new text raises TextChanged, which runs the lookup if four equals
                ' MaxLength.
                txtCc2.Text = StrDup(4 - Len(txtCc2.Text), "0") & txtCc2.Text
            ElseIf X = txtCc2.MaxLength Then
                txtCc3.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2.KeyPress
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.GotFocus
        ' Focus bounces back to the first segment until it has text, so the segments are filled in
        ' order.
        If Len(txtCc1.Text) = 0 Then txtCc1.Focus()
    End Sub

    Private Sub txtCc3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc3.TextChanged
        If Len(txtCc3.Text) = txtCc3.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
            ' The three-segment key, for example "1100 0001 0002", goes to sp_NomSubSub.
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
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
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape) Then
            txtCc2.Focus()
        End If
    End Sub

    Private Sub txtCc3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            Dim X As Integer
            X = Len(txtCc3.Text)
            ' Verifica_Cc sets bolExisteNivInf when the account has lower levels and bolExisteCnt
            ' when it exists. An existing account with no lower levels shows nothing and is
            ' accepted as entered.
            If X = 0 Then
                Verifica_Cc()
                If bolExisteNivInf = False Then
                    If bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc2.Text = ""
                        txtCc2.Focus()
                    End If
                Else
                    MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc3.Focus()
                End If
            ElseIf X = 1 OrElse X = 2 OrElse X = 3 Then
                txtCc3.Text = StrDup(4 - Len(txtCc3.Text), "0") & txtCc3.Text
            ElseIf X = txtCc3.MaxLength Then
                txtCc4.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3.KeyPress
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.GotFocus
        ' With the second segment empty, focus goes to the first box if it is blank, or to the
        ' second box if the first has four digits. Otherwise the second box is cleared and
        ' focused. With the second segment filled, the third box keeps focus only if the first has
        ' four digits.
        If Len(txtCc2.Text) = 0 Then
            If Len(txtCc1.Text) = 0 Then
                txtCc1.Focus()
            ElseIf Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc2.Text = ""
                txtCc2.Focus()
            End If
        Else
            If Len(txtCc1.Text) = 4 Then
                txtCc3.Focus()
            Else
                txtCc2.Text = ""
                txtCc2.Focus()
            End If
        End If

    End Sub

    Private Sub txtCc4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc4.TextChanged
        If Len(txtCc4.Text) = txtCc4.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
            ' The full four-segment key goes to sp_NomSubSubSub. The name found also becomes
            ' strDesc, which later messages use.
            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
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

    Private Sub txtCc4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyUp
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape) Then
            txtCc3.Focus()
        End If
    End Sub

    Private Sub txtCc4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            Dim X As Integer
            X = Len(txtCc4.Text)
            ' An empty fourth segment means the account ends at the third level. It is refused
            ' when Verifica_Cc reports lower levels or no such account.
            If X = 0 Then
                Verifica_Cc()
                If bolExisteNivInf = False Then
                    If bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Text = ""
                        txtCc4.Focus()
                    End If
                Else
                    MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc4.Focus()
                End If
            ElseIf X = 1 OrElse X = 2 OrElse X = 3 Then
                txtCc4.Text = StrDup(4 - Len(txtCc4.Text), "0") & txtCc4.Text
            ElseIf X = txtCc4.MaxLength Then
                ' A full fourth segment runs Verifica_Cc, but this handler shows nothing based on
                ' its flags.
                Verifica_Cc()
            End If
        End If
    End Sub

    Private Sub txtCc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4.KeyPress
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
            ' Unlike the other segment boxes, accepted keys here are also passed to the form's own
            ' OnKeyPress with the same event arguments.
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.GotFocus
        ' Focus only moves away when the third segment is empty. It goes to the earliest earlier
        ' box that is blank, and txtCc3's own GotFocus may move it again.
        If Len(txtCc3.Text) = 0 Then
            If Len(txtCc2.Text) = 0 Then
                If Len(txtCc1.Text) = 0 Then
                    txtCc1.Focus()
                Else
                    txtCc2.Focus()
                End If
            Else
                txtCc3.Focus()
            End If
        End If

    End Sub

    Private Sub txtCc1x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc1x.TextChanged
        ' The x boxes hold the complement account and repeat the same lookup chain with their own
        ' labels. They write to the same strCtaContab and strCtaM123 as the main account boxes.
        If Len(txtCc1x.Text) = txtCc1x.MaxLength Then
            strCtaContab = txtCc1x.Text
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblMayorx.Text = strCtaM123.Trim
                txtcc2x.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1x.SelectAll()
                txtCc1x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc1x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1x.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            ' Enter or Down advances to the second complement segment only when four digits are
            ' present.
            If Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtCc1x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc1x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1x.KeyPress
        ' This uses the same key filter as the main segments: Enter, Tab and Escape are swallowed,
        ' and only digits and control characters are kept.
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc2x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcc2x.TextChanged
        If Len(txtcc2x.Text) = txtcc2x.MaxLength Then
            ' The first two complement segments, joined by a space, are looked up through
            ' sp_NomSub, and the name goes to lblSub1x.
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub1x.Text = strCtaM123.Trim
                txtcc3x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clearing the box raises TextChanged with an empty text, which skips the lookup.
                txtcc2x.Text = ""
                txtcc2x.SelectAll()
                txtcc2x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyUp
        ' Up or Escape steps back to the first complement segment.
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape) Then
            txtCc1x.Focus()
        End If
    End Sub

    Private Sub txtCc2x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            Dim X As Integer
            X = Len(txtcc2x.Text)
            ' An empty second segment is refused because the complement account would stop at its
            ' first level. strDesc is loaded first so the message can name it.
            If X = 0 Then
                strCtaContab = txtCc1x.Text
                Leer_CtaContab()
                MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & "La cuenta " & txtCc1x.Text & " " & strDesc & Chr(13) & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc2x.Focus()
            ElseIf X = 1 OrElse X = 2 OrElse X = 3 Then
                ' Padding to four digits raises TextChanged, which runs the lookup when four
                ' equals MaxLength.
                txtcc2x.Text = StrDup(4 - Len(txtcc2x.Text), "0") & txtcc2x.Text
            ElseIf X = txtcc2x.MaxLength Then
                txtcc3x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc2x.KeyPress
        ' Enter, Tab and Escape are swallowed here, and any non-digit, non-control character is
        ' dropped.
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc2x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc2x.GotFocus
        ' Focus returns to the first complement segment while it is empty.
        If Len(txtCc1x.Text) = 0 Then txtCc1x.Focus()
    End Sub

    Private Sub txtCc3x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcc3x.TextChanged
        If Len(txtcc3x.Text) = txtcc3x.MaxLength Then
            ' Three complement segments go to sp_NomSubSub, and on success focus moves to the
            ' fourth complement box.
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub2x.Text = strCtaM123.Trim
                txtcc4x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc3x.Text = ""
                txtcc3x.SelectAll()
                txtcc3x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyUp
        ' Up or Escape returns to the second complement segment.
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape) Then
            txtcc2x.Focus()
        End If
    End Sub

    Private Sub txtCc3x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            Dim X As Integer
            X = Len(txtcc3x.Text)
            If X = 0 Then
                ' Verifica_Ccx sets the same bolExisteNivInf and bolExisteCnt flags for the
                ' complement account. If the account does not exist, the second segment is
                ' cleared. If it has lower levels, the user is told to go deeper.
                Verifica_Ccx()
                If bolExisteNivInf = False Then
                    If bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc2x.Text = ""
                        txtcc2x.Focus()
                    End If
                Else
                    MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcc3x.Focus()
                End If
            ElseIf X = 1 OrElse X = 2 OrElse X = 3 Then
                ' For example, "12" becomes "0012", which fills the box and triggers its lookup.
                txtcc3x.Text = StrDup(4 - Len(txtcc3x.Text), "0") & txtcc3x.Text
            ElseIf X = txtcc3x.MaxLength Then
                txtcc4x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc3x.KeyPress
        ' This is the same filter as the other segment boxes; control keys such as Backspace still
        ' reach the box.
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(9)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
            Exit Sub
        End If
        If (Char.IsNumber(e.KeyChar)) Or (Char.IsControl(e.KeyChar) = True) Then
        Else
            e.Handled = True
        End If
    End Sub

End Class
End Namespace
