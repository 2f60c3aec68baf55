' Validates a four-segment accounting account typed into two sets of text boxes on the customer
' form, txtCc1–txtCc4 and txtCc1x–txtcc4x. Each segment holds four digits, and the full key joins
' them with single spaces, giving 4, 9, 14 or 19 characters. Key handlers filter input to digits,
' left-pad short segments with zeros and move focus forward or back, while GotFocus handlers send
' the cursor to the first empty earlier segment. As each x segment fills, its TextChanged handler
' fetches that level's name through Leer_NomCta, and Verifica_Cc with Leer_CtaContab check the
' catalog table and set the shared flags bolExisteCnt and bolExisteNivInf that the Enter handlers
' read. Helpers pass data through form-level fields such as strCtaContab, strDesc and strCtaM123,
' so each must be called right after the field it reads is set.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

#Region " Netooo "

#End Region

#Region " Concatenar cuenta "
    ''' <summary>
    ''' Enter or Down ends capture of the last segment of the first account. An empty last segment
    ''' means the key stops at a higher level, so Verifica_Cc decides whether it is usable: it is
    ''' accepted only when no lower level exists and the key is in the catalog, and a key with
    ''' subaccounts is refused because postings go to last-level accounts only.
    ''' </summary>
    Private Sub txtCc4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then 'Si presiona Enter, la captura ha concluido
            Dim intLon As Integer
            intLon = Len(txtCc4.Text)
            If intLon = 0 Then 'Si deja vacío el último campo
                Verifica_Cc()
                If bolExisteNivInf = False Then
                    If bolExisteCnt = True Then
                        'Si no tiene subcuentas, revisa si es un último nivel
                    Else
                        MessageBox.Show("No existe la cuenta contable " + strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Text = ""
                        txtCc4.Focus()
                    End If
                Else
                    MessageBox.Show("Solo se permiten movimientos a último nivel." + Chr(13) + "La cuenta " + Chr(13) + strCtaContab + " " + strDesc + Chr(13) + "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc4.Focus()
                End If
            ElseIf intLon = 1 Or intLon = 2 Or intLon = 3 Then 'Rellena con ceros del lado izquierdo
                ' Left-pads to four digits, e.g. "7" becomes "0007" and "42" becomes "0042"; the
                ' MaxLength check below is only reached on a later Enter.
                txtCc4.Text = StrDup(4 - Len(txtCc4.Text), "0") & txtCc4.Text
            ElseIf intLon = txtCc4.MaxLength Then 'o String.Length
                ' A complete segment is verified at once; the flags it sets are not acted on in
                ' this branch.
                Verifica_Cc()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter, Tab and Esc are swallowed so the box does not beep; digits and control keys such as
    ''' Backspace stay unhandled so they reach the box, and every other character is discarded.
    ''' </summary>
    Private Sub txtCc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4.KeyPress 'sólo acepta números 
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True 'Para que no mande el sonido Beep cuando presiona Enter, Tab o Esc
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' Passes the event to the form's own OnKeyPress; e.Handled stays False, so the
            ' character is still typed.
            MyBase.OnKeyPress(e)
            ' Verify that the pressed key isn't CTRL or any non-numeric digit
        Else
            e.Handled = True ' If not valid, then don't let the character go to the TextBox
        End If
    End Sub
    ''' <summary>
    ''' Keeps segments in order: when the third segment is empty, focus jumps to the earliest empty
    ''' one among the first three, so the last segment is reached only after the earlier ones hold
    ''' text.
    ''' </summary>
    Private Sub txtCc4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.GotFocus
        If Len(txtCc3.Text) = 0 Then 'Si se posiciona en un campo anterior, todos los campos anteriores deben estar llenos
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
    ''' <summary>
    ''' Looks up the major account name as soon as the first segment is full, without waiting for
    ''' Enter. Leer_NomCta leaves the result in strCtaM123; a String compared with Nothing in Visual
    ''' Basic is compared with "", so an empty name counts as not found, just like a missing row.
    ''' </summary>
    Private Sub txtCc1x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1x.TextChanged
        If Len(txtCc1x.Text) = txtCc1x.MaxLength Then
            strCtaContab = txtCc1x.Text
            ' strNomCta is the command text Leer_NomCta executes, so it must be set before that
            ' call.
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblMayorx.Text = strCtaM123.Trim()
                txtcc2x.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1x.SelectAll()
                txtCc1x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves on only when four digits are present; otherwise focus stays so the user completes the
    ''' major account.
    ''' </summary>
    Private Sub txtCc1x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtCc1x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same filter as txtCc4_KeyPress, except that valid characters simply fall through to the box.
    ''' </summary>
    Private Sub txtCc1x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1x.KeyPress 'sólo acepta números 
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Second level: the key becomes the first two segments joined by a space, e.g. "1105 0001" (9
    ''' characters), and sp_NomSub returns its name.
    ''' </summary>
    Private Sub txtCc2x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc2x.TextChanged
        If Len(txtcc2x.Text) = txtcc2x.MaxLength Then
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub1x.Text = strCtaM123.Trim()
                txtcc3x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clearing raises TextChanged again with an empty box, which is shorter than
                ' MaxLength and so starts no second lookup.
                txtcc2x.Text = ""
                txtcc2x.SelectAll()
                txtcc2x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Up or Escape walks back one segment.
    ''' </summary>
    Private Sub txtCc2x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1x.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty second segment means only a major account was given, which is never accepted: the
    ''' major's description is read into strDesc and kept in strDescComp for the message, and focus
    ''' stays on this box.
    ''' </summary>
    Private Sub txtCc2x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Dim intLon As Integer
            intLon = Len(txtcc2x.Text)
            If intLon = 0 Then
                strCtaContab = txtCc1x.Text
                Leer_CtaContab()
                strDescComp = strDesc
                MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & "La cuenta " & txtCc1x.Text & " " & strDesc & Chr(13) & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc2x.Focus()
            ElseIf intLon = 1 Or intLon = 2 Or intLon = 3 Then 'Rellena con ceros del lado izquierdo
                ' Padding changes Text, so when MaxLength is 4 the TextChanged lookup for this
                ' level runs immediately.
                txtcc2x.Text = StrDup(4 - Len(txtcc2x.Text), "0") & txtcc2x.Text
            ElseIf intLon = txtcc2x.MaxLength Then
                txtcc3x.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc2x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc2x.KeyPress 'sólo acepta números 
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The second segment cannot be edited before the first holds text.
    ''' </summary>
    Private Sub txtCc2x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc2x.GotFocus
        If Len(txtCc1x.Text) = 0 Then
            txtCc1x.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Third level: e.g. "1105 0001 0002" (14 characters) is looked up with sp_NomSubSub and its
    ''' name shown in lblSub2x.
    ''' </summary>
    Private Sub txtCc3x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc3x.TextChanged
        If Len(txtcc3x.Text) = txtcc3x.MaxLength Then
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub2x.Text = strCtaM123.Trim()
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
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtcc2x.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty third segment ends the key at the second level, and the shared flags read after
    ''' Verifica_Ccx decide. When nothing lies below and the key is not in the catalog, the second
    ''' segment is cleared and refocused so the user re-enters from there; when subaccounts exist
    ''' the key is refused.
    ''' </summary>
    Private Sub txtCc3x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Dim intLon As Integer
            intLon = Len(txtcc3x.Text)
            If intLon = 0 Then
                Verifica_Ccx()
                If bolExisteNivInf = False Then
                    If bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc2x.Text = ""
                        txtcc2x.Focus()
                    End If
                Else
                    MessageBox.Show("Solo se permiten movimientos a último nivel." & Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcc3x.Focus()
                End If
            ElseIf intLon = 1 Or intLon = 2 Or intLon = 3 Then 'Rellena con ceros del lado izquierdo
                txtcc3x.Text = StrDup(4 - Len(txtcc3x.Text), "0") & txtcc3x.Text
            ElseIf intLon = txtcc3x.MaxLength Then
                txtcc4x.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc3x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc3x.KeyPress 'sólo acepta números 
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        ElseIf Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Guards the third segment: focus returns to the first segment when it is empty, and the
    ''' second segment is cleared and refocused whenever the first does not hold exactly four
    ''' characters. With a four-character first segment, an empty second segment takes focus,
    ''' otherwise focus stays here.
    ''' </summary>
    Private Sub txtCc3x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc3x.GotFocus
        If Len(txtcc2x.Text) = 0 Then
            If Len(txtCc1x.Text) = 0 Then
                txtCc1x.Focus()
            ElseIf Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtcc2x.Text = ""
                txtcc2x.Focus()
            End If
        ElseIf Len(txtCc1x.Text) = 4 Then
            txtcc3x.Focus()
        Else
            txtcc2x.Text = ""
            txtcc2x.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Last level: the full 19-character key, e.g. "1105 0001 0002 0003", is looked up with
    ''' sp_NomSubSubSub. On success the name also goes to strDesc, and focus stays here because no
    ''' segment follows.
    ''' </summary>
    Private Sub txtCc4x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.TextChanged
        If Len(txtcc4x.Text) = txtcc4x.MaxLength Then
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub3x.Text = strCtaM123.Trim()
                strDesc = strCtaM123.Trim()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc4x.Text = ""
                txtcc4x.SelectAll()
                txtcc4x.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc4x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtcc3x.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as txtCc4_KeyDown for the second account, checked by Verifica_Ccx; a missing key
    ''' clears only this segment.
    ''' </summary>
    Private Sub txtCc4x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then 'Si presiona Enter, la captura ha concluido
            Dim intLon As Integer
            intLon = Len(txtcc4x.Text)
            If intLon = 0 Then 'Si deja vacío el último campo
                Verifica_Ccx()
                If bolExisteNivInf = False Then
                    If bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc4x.Text = ""
                        txtcc4x.Focus()
                    End If
                Else
                    MessageBox.Show("Solo se permiten movimientos a último nivel." & Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcc4x.Focus()
                End If
            ElseIf intLon = 1 Or intLon = 2 Or intLon = 3 Then 'Rellena con ceros del lado izquierdo
                txtcc4x.Text = StrDup(4 - Len(txtcc4x.Text), "0") & txtcc4x.Text
            ElseIf intLon = txtcc4x.MaxLength Then
                Verifica_Ccx()
            End If
        End If
    End Sub
    Private Sub txtCc4x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc4x.KeyPress 'sólo acepta números 
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True 'Para que no mande el sonido Beep cuando presiona Enter, Tab o Esc
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Applies the same earliest-empty-segment redirect as txtCc4_GotFocus to the second account.
    ''' </summary>
    Private Sub txtCc4x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.GotFocus
        If Len(txtcc3x.Text) = 0 Then 'Si se posiciona en un campo anterior, todos los campos anteriores deben estar llenos
            If Len(txtcc2x.Text) = 0 Then
                If Len(txtCc1x.Text) = 0 Then
                    txtCc1x.Focus()
                Else
                    txtcc2x.Focus()
                End If
            Else
                txtcc3x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick the first account from the catalog dialog; the choice comes back through
    ''' the shared modClaveCnt, and an empty value means nothing was chosen.
    ''' </summary>
    Private Sub mniConCatCta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniConCatCta.Click
        Try
            Dim consulta As New frmCxc_CatCtaDesMay
            consulta.ShowDialog()
            'Si oprimió Cancel o Aceptar sin elegir cuenta
            If modClaveCnt = "" Then
                txtCc1.Focus()
                Exit Sub
            End If
            ' Splits the spaced key at fixed positions 1, 6, 11 and 16, skipping the separating
            ' spaces; Mid past the end yields "", so "1105 0001" fills the first two boxes and
            ' clears the last two.
            txtCc1.Text = Mid(modClaveCnt, 1, 4)
            txtCc2.Text = Mid(modClaveCnt, 6, 4)
            txtCc3.Text = Mid(modClaveCnt, 11, 4)
            txtCc4.Text = Mid(modClaveCnt, 16, 4)
            Inicializa_MensajeCuenta()
            strCtaContab = modClaveCnt
            ' Verifica_Cc reassigns strCtaContab while it works, so the chosen key is saved here
            ' and restored after the call.
            strCtaContabX = strCtaContab 'Variable global de Verifica_Cc
            Verifica_Cc()
            strCtaContab = strCtaContabX
            ' Key length gives the depth: 4 is a major account and 9, 14 and 19 each add one
            ' subaccount level, with every Exhibe_ call showing one level's name. Any other length
            ' shows no name and clears strCtaM123.
            Select Case Len(strCtaContab)
                Case 4
                    Exhibe_Mayor()
                Case 9
                    Exhibe_Mayor()
                    Exhibe_Sub1()
                Case 14
                    Exhibe_Mayor()
                    Exhibe_Sub1()
                    Exhibe_Sub2()
                Case 19
                    Exhibe_Mayor()
                    Exhibe_Sub1()
                    Exhibe_Sub2()
                    Exhibe_Sub3()
                Case Else
                    strCtaM123 = ""
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same as mniConCatCta_Click for the second account. Each assignment below that changes an x
    ''' segment's text raises its TextChanged handler, which looks the level up once the segment is
    ''' full, before the Exhibe_ calls run.
    ''' </summary>
    Private Sub mniConCatComp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniConCatComp.Click
        Try
            Dim consulta As New frmCxc_CatCtaDesMay
            consulta.ShowDialog()
            'Si oprimió Cancel o Aceptar sin elegir cuenta
            If modClaveCnt = "" Then
                txtCc1.Focus()
                Exit Sub
            End If
            txtCc1x.Text = Mid(modClaveCnt, 1, 4)
            txtcc2x.Text = Mid(modClaveCnt, 6, 4)
            txtcc3x.Text = Mid(modClaveCnt, 11, 4)
            txtcc4x.Text = Mid(modClaveCnt, 16, 4)
            Inicializa_MensajeCuentax()
            strCtaContab = modClaveCnt
            strCtaContabX = strCtaContab 'Variable global de Verifica_Cc
            Verifica_Ccx()
            strCtaContab = strCtaContabX
            Select Case Len(strCtaContab)
                Case 4
                    Exhibe_Mayorx()
                Case 9
                    Exhibe_Mayorx()
                    Exhibe_Sub1x()
                Case 14
                    Exhibe_Mayorx()
                    Exhibe_Sub1x()
                    Exhibe_Sub2x()
                Case 19
                    Exhibe_Mayorx()
                    Exhibe_Sub1x()
                    Exhibe_Sub2x()
                    Exhibe_Sub3x()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
#End Region

#Region " Leer nombre de la cuenta "
    ''' <summary>
    ''' Runs the command text in strNomCta and leaves the first column of the first row in
    ''' strCtaM123. The reset to Nothing comes first, so a query with no rows or one that fails
    ''' leaves Nothing and callers report the account as missing.
    ''' </summary>
    Private Sub Leer_NomCta()
        Try
            'Leer la cuenta
            strCtaM123 = Nothing
            ' The same connection object is opened and closed on every lookup, so its connection
            ' string is assigned before each Open.
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()
            cmdNomCta = New SqlCommand(strNomCta, cnnBDCntNomCta)
            strCtaM123 = CType(cmdNomCta.ExecuteScalar(), String)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub
#End Region

#Region " Leer nombre de la cuenta del catalogo de cuentas "
    ''' <summary>
    ''' Reads the catalog row whose CntCat_Clave equals strCtaContab exactly, so the key must
    ''' include its spaces. Results leave through shared fields: strDesc gets the trimmed
    ''' description from column 1, and bolExisteCnt becomes True only when a row is read; both are
    ''' reset first, so a missing key or a failed query leaves "" and False.
    ''' </summary>
    Private Sub Leer_CtaContab()

        strDesc = ""
        'Leer las cuentas, busca el nivel inferior
        Try
            bolExisteCnt = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = " & PreparaStr(strCtaContab)
            cmdCuenta = New SqlCommand(strCuenta, cnnBDCnt)
            dapCuenta.SelectCommand = New SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader 'Leer las filas
            If darCuenta.HasRows Then
                ' Only the first matching row is used.
                If darCuenta.Read Then
                    strDesc = darCuenta.GetString(1).Trim() 'La columna 1 del Catalogo de cuentas es la descripción
                    bolExisteCnt = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdCuenta IsNot Nothing Then cmdCuenta.Dispose()
            dapCuenta.Dispose()
            If darCuenta IsNot Nothing Then darCuenta.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
#End Region

#Region " Verificar código "
    ''' <summary>
    ''' Decides whether the first account is usable. strClave joins the trimmed segments without
    ''' spaces, so its length tells how many were filled: "1105" and "0001" give 8, two segments.
    ''' bolExisteNivInf starts True and is cleared only when all four segments (16) are given;
    ''' lengths 8 and 12 query the next level's children through Leer_NivelInf. The closing
    ''' Leer_CtaContab checks the whole key and sets bolExisteCnt and strDesc.
    ''' </summary>
    Private Sub Verifica_Cc() 'Concatena los 4 campos         
        strClave = (txtCc1.Text.Trim() + txtCc2.Text.Trim() + txtCc3.Text.Trim() + txtCc4.Text.Trim()).Trim()
        'Este If obliga al usuario a escribir la cuenta
        If Len(strClave) <> 0 Then
            ' The branches below take Mid(strCtaContab, 6, 4) and Mid(strCtaContab, 11, 4),
            ' reading strCtaContab as the spaced form "AAAA BBBB CCCC DDDD", so it must hold that
            ' layout once Agregar_espacios returns.
            Agregar_espacios()
            Inicializa_MensajeCuenta() 'Si examina se posicona en el último nivel, borra los mensajes
            bolExisteNivInf = True
            ' A length of 4 matches no case: bolExisteNivInf stays True and only the closing
            ' catalog check runs, so txtCc4_KeyDown refuses a lone major account as having
            ' subaccounts. Any other unmatched length behaves the same way.
            Select Case Len(strClave)
                Case 8
                    ' Leer_CtaContab reads the shared strCtaContab, so the full key is saved,
                    ' narrowed to the prefix being checked, then restored; the same save, narrow
                    ' and restore steps repeat for each level.
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab() 'Verifica cuenta de Mayor
                    strDescContab = strDesc
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Children of a two-segment key are rows whose first 9 characters equal it and
                    ' whose key is 14 characters long, e.g. "1105 0001 0002" under "1105 0001".
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                    Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab() 'Verifica cuenta de Mayor
                    strDescContab = strDesc
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab() 'Verifica cuenta de Sub1
                    strDescContab = strDesc
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' For three segments, children are 19-character keys sharing the first 14
                    ' characters.
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                    Leer_NivelInf()
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab() 'Verifica cuenta de Mayor
                    strDescContab = strDesc
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab() 'Verifica cuenta de Sub1
                    strDescContab = strDesc
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab() 'Verifica cuenta de Sub2
                    strDescContab = strDesc
                    lblSub2.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Four segments is the deepest level, so no lower level is looked for.
                    bolExisteNivInf = False
            End Select
            ' Runs on the full key for every non-empty entry, replacing the strDesc left by the
            ' level reads above.
            Leer_CtaContab() 'Verifica cuenta de Mayor, Sub o Subsub, Subsubsub
            strDescContab = strDesc
        Else
            ' With all segments empty nothing is checked and the flags keep their previous values;
            ' focus returns to the first segment.
            txtCc1.Focus()
        End If
    End Sub
#End Region

End Class
End Namespace
