' Maintains zone records in the OpeZon table. A key typed in txtCve loads an existing zone or
' starts a new one, and Save writes the description, IVA table, copy e-mail and, while the
' accounting interface is active, a ledger account. The account is entered in four numeric boxes,
' one per level, and each level is checked against the accounting database as it fills. On load
' the form clears its fields, enables menu options from a permission string and tests the
' accounting database to set staCnx, which decides whether the account is validated and stored.
' Helpers pass results through shared fields such as strCtaContab, strDesc, strCtaM123,
' bolExisteNivInf and bolExisteZon, so each caller depends on the order in which it runs them.
Namespace WelnoNo
Public Class frmCxc_AltaZonas

    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDOpe As New SqlClient.SqlConnection
    Dim cnnBDOpeIva As New SqlClient.SqlConnection
    Dim dapZon As New SqlClient.SqlDataAdapter
    Dim cmdZon As New SqlClient.SqlCommand
    Dim darZon As SqlClient.SqlDataReader
    Dim dasZon As New DataSet
    Dim strZon As String
    Dim cmdIva As New SqlClient.SqlCommand
    Dim darIva As SqlClient.SqlDataReader
    Dim dasIva As New DataSet
    Dim dapIva As New SqlClient.SqlDataAdapter
    Dim strIva As String

    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand
    Dim bolErrorDatos As Boolean

    ''' <summary>
    ''' True after Leer_Zona finds the typed key, which makes Proceso_grabar update rather than
    ''' insert. Existe_Zona reuses the same flag for its reference checks, so after a delete attempt
    ''' it holds the last check's result instead.
    ''' </summary>
    Dim bolExisteZon As Boolean
    'Manejo de mensajes
    Dim intMensaje As Integer
    Dim Respuesta
    'Mensajes de validación de información
    Dim bolError As Boolean
    Dim strTemporal As String
    ''' <summary>
    ''' Only indexes 0 through 7 are filled, by Msg_Error; ValidaDesc uses 0 and 1.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim intI, intJ As Integer
    Dim strClaveIns As String = ""
    Dim decCan As Decimal = 0

    Dim cnnBDCnt As New SqlClient.SqlConnection
    Dim cnnBDCnt2 As New SqlClient.SqlConnection
    Dim cnnBDCntNomCta As New SqlClient.SqlConnection
    Dim cmdNomCta As New SqlClient.SqlCommand
    Dim strNomCta As String
    ''' <summary>
    ''' Receives the account name returned by the sp_Nom* procedures. A value of Nothing, or an
    ''' empty string, is treated everywhere as "account not found".
    ''' </summary>
    Dim strCtaM123 As String
    Dim strCtaContab As String
    Dim strDesc As String
    Dim strDescX As String
    Dim strClave As String
    Dim strCtaContabAnt As String
    Dim strCtaContabX As String
    ''' <summary>
    ''' "1" when the accounting interface is active and "0" when it is not; set by
    ''' Conexion_a_Contabilidad and read by Leer_Zona and Proceso_grabar.
    ''' </summary>
    Dim staCnx As String
    ''' <summary>
    ''' True when the account being checked has accounts at the next level down. Verifica_Cc starts
    ''' it at True, so any key length it does not test keeps that value and is rejected.
    ''' </summary>
    Dim bolExisteNivInf As Boolean
    Dim bolExisteCnt As Boolean
    Dim bolExisteSel As Boolean
    Dim bolExisteReg As Boolean
    Dim bolExisteIva As Boolean
    Dim strDescComp As String
    Dim strDescContab As String
    Dim strCtaComp As String
    Dim strCtaContabY As String
    Dim strDiot As String
    Dim strTabIva As String
    Dim strCopZon As String
    Dim decPiv As Decimal
    Dim dapCuenta As New SqlClient.SqlDataAdapter
    Dim cmdCuenta As New SqlClient.SqlCommand
    Dim darCuenta As SqlClient.SqlDataReader
    Dim strCuenta As String
    Dim dapNivInf As New SqlClient.SqlDataAdapter
    Dim cmdNivInf As New SqlClient.SqlCommand
    Dim darNivInf As SqlClient.SqlDataReader
    Dim strNivInf As String
    Dim intAut As Integer
    Dim intMaxOpc As Integer = 2
    ''' <summary>
    ''' Index 0 is never set. Indexes 1 and 2 hold the menu items that Autoriza_opcion enables by
    ''' permission, so the array size must match intMaxOpc.
    ''' </summary>
    Dim ctrlMenu(2) As MenuItem
    Dim claRegSeg As New claseRegistraSeguridad

    ''' <summary>
    ''' Msg_Error must run before any validation can read MsgErr. Carga_controles must fill ctrlMenu
    ''' before Autoriza_Opciones indexes it, and Conexion_a_Contabilidad sets staCnx before any zone
    ''' is loaded or saved.
    ''' </summary>
    Private Sub frmPru_AltaZona_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveZon = ""
        strZon = ""
        Msg_Error()
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        Inicializa_MensajeCuenta()
        Carga_controles()
        Autoriza_Opciones()
        Conexion_a_Contabilidad()

        Dim objLogo As claseLogoSierra
        Dim resizeForm As New claseResizeForm

        resizeForm.ResizeForm(Me, mWidht, mHeight)
        CenterToScreen()

        objLogo = New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        ' A logo or icon that cannot be assigned is ignored, so the form still opens without it.
        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = objLogo.clase_icon
        Catch ex As Exception
        End Try

        txtCve.Focus()
    End Sub

    Private Sub frmPru_AltaZona_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Runs once the key reaches MaxLength. It unlocks the edit fields, loads the zone if one
    ''' exists, and then disables the key box so the lookup is not repeated; only Proceso_cancelar
    ''' enables it again.
    ''' </summary>
    Private Sub txtCve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        If Len(txtCve.Text) = txtCve.MaxLength Then
            ActivarInactivar_campos(True)
            Leer_Zona()
            txtCve.Enabled = False
            txtDesc.Focus()
        End If
    End Sub

    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            If Len(txtCve.Text) <> 0 Then
                ' Pads a short key with leading zeros, for example "7" becomes "007". Setting Text
                ' raises TextChanged, which loads the zone once the length equals MaxLength.
                txtCve.Text = StrDup(3 - Len(txtCve.Text), "0") & txtCve.Text
            Else
                txtCve.Focus()
            End If
        End If
    End Sub

    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        ' Enter, Tab and Escape are swallowed here because KeyDown and KeyUp handle them. Of the
        ' remaining keys, only digits and control keys such as Backspace reach the box.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtTabIva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTabIva.TextChanged
        ' Once the box is full, the code looks the table up in OpeIva. A hit shows the percentage
        ' with four decimals, so 16 displays as "16.0000". A miss flags the box and keeps focus
        ' there.
        If Len(txtTabIva.Text) = txtTabIva.MaxLength Then
            Leer_Iva()
            If bolExisteIva = True Then
                ErrorProv.SetError(txtTabIva, "")
                lblIva.Text = Format(decPiv, "#0.0000")
                txtDesc.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtTabIva, "No existe tabla de iva")
                txtTabIva.Focus()
            End If

        End If
    End Sub

    Private Sub txtDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp
        ' Up or Escape in the description abandons the edit without saving and returns to key
        ' entry.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Call Proceso_cancelar()
        End If
    End Sub

    Private Sub mnuConIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConIva.Click
        Dim ObjFrm As New frmCxc_ConsultarIvas

        ObjFrm.ShowDialog()

        ' An empty shared key means the dialog closed without a choice. Otherwise, assigning the
        ' key to the box triggers the IVA lookup in txtTabIva_TextChanged.
        If modClaveIva = "" Then
            txtTabIva.Focus()
        Else
            txtTabIva.Text = modClaveIva
        End If
    End Sub

    Private Sub mnuAltIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltIva.Click
        Dim objFrm As New frmCxc_AltIva

        objFrm.ShowDialog()
        txtTabIva.Focus()
    End Sub

    Private Sub mnuConZon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConZon.Click
        Dim objFrm As New frmCxc_ConsultarZonas

        objFrm.ShowDialog()

        ' Assigning a chosen key to txtCve raises txtCve_TextChanged, which loads that zone and
        ' locks the key box.
        If modClaveZon = "" Then
            txtCve.Focus()
        Else
            txtCve.Text = modClaveZon
            txtDesc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the first, or major, level as soon as the box is full. It asks sp_NomMayor for the
    ''' name, and any other value than a returned name is reported as a missing account.
    ''' </summary>
    Private Sub txtCc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        If Len(txtCc1.Text) = txtCc1.MaxLength Then
            strCtaContab = txtCc1.Text
            ' The procedures expect levels joined by single spaces, for example "1101", "1101
            ' 0001", "1101 0001 0002" and "1101 0001 0002 0003", which are 4, 9, 14 and 19
            ' characters long.
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            ' VB compares a String with Nothing as with an empty string, so an empty name is
            ' rejected just like a missing row.
            If strCtaM123 <> Nothing Then
                lblMayor.Text = strCtaM123.Trim
                txtCc2.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1.SelectAll()
                txtCc1.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            ' Enter or Down moves on only when the major account has exactly four digits.
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtCc2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc2.TextChanged
        If Len(txtCc2.Text) = txtCc2.MaxLength Then
            ' Validates the second level against sp_NomSub using the first two levels. On failure
            ' the box is emptied, so the user must retype the level.
            strCtaContab = txtCc1.Text & " " & txtCc2.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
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
    Private Sub txtCc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc2.Text)
                ' An empty second level would leave only a major account, which is refused.
                ' Leer_CtaContab is called only to fetch the major account's description for the
                ' message.
                Case 0   'acepta la tecla enter sin código
                    'se obliga al usuario a capturar la 2a subcuenta, 
                    'no se permiten cuentas de mayor para aplicación contable
                    strCtaContab = txtCc1.Text
                    Leer_CtaContab()
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & vbCr & "La cuenta " & txtCc1.Text & " " & strDesc & vbCr & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc2.Focus()
                Case 1, 2, 3
                    ' Pads the level to four digits, for example "12" becomes "0012". The new text
                    ' raises TextChanged, which runs the level's lookup.
                    txtCc2.Text = StrDup(4 - Len(txtCc2.Text), "0") & txtCc2.Text
                Case txtCc2.MaxLength
                    txtCc3.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends focus back to the first box while it is empty, so the levels are filled in order.
    ''' </summary>
    Private Sub txtCc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.GotFocus
        If Len(txtCc1.Text) = 0 Then
            txtCc1.Focus()
        End If
    End Sub
    Private Sub txtCc3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc3.TextChanged
        If Len(txtCc3.Text) = txtCc3.MaxLength Then
            ' Validates the third level against sp_NomSubSub with the first three levels joined by
            ' spaces.
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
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
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2.Focus()
        End If
    End Sub
    Private Sub txtCc3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc3.Text)
                ' An empty third level means the user wants a two-level account. Verifica_Cc then
                ' reports whether it exists and whether it has subaccounts. The account is
                ' accepted silently only when it exists and has no lower level.
                Case 0
                    Call Verifica_Cc()
                    If bolExisteNivInf = False Then
                        If bolExisteCnt = False Then
                            MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCc2.Text = ""
                            txtCc2.Focus()
                        End If
                    Else
                        'validación contra bd cnt
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & vbCr & "La cuenta " & vbCr & strCtaContab & " " & strDesc & vbCr & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc3.Focus()
                    End If
                Case 1, 2, 3
                    txtCc3.Text = StrDup(4 - Len(txtCc3.Text), "0") & txtCc3.Text
                Case txtCc3.MaxLength
                    txtCc4.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Keeps the levels filled in order. With the second box empty, focus goes to the first box if
    ''' that is empty, and otherwise to the second box, which is cleared first unless the major
    ''' account has four digits. With the second box filled, focus stays here only if the major
    ''' account has four digits.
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
            ' Validates the fourth and deepest level. Its name is also kept in strDesc, which
            ' Proceso_grabar stores as the account name.
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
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
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3.Focus()
        End If
    End Sub
    Private Sub txtCc4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc4.Text)
                ' An empty fourth level means a three-level account. It gets the same existence
                ' and no-subaccount checks that txtCc3_KeyDown applies to two levels.
                Case 0
                    Call Verifica_Cc()
                    If bolExisteNivInf = False Then
                        If bolExisteCnt = False Then
                            MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCc4.Text = ""
                            txtCc4.Focus()
                        End If
                    Else
                        'validación contra bd cnt
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & vbCr & "La cuenta " & vbCr & strCtaContab & " " & strDesc & vbCr & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Focus()
                    End If
                Case 1, 2, 3
                    txtCc4.Text = StrDup(4 - Len(txtCc4.Text), "0") & txtCc4.Text
                ' A complete fourth level cannot have subaccounts. Verifica_Cc runs only to
                ' refresh the upper-level labels and strDesc.
                Case txtCc4.MaxLength
                    Call Verifica_Cc()
            End Select
        End If
    End Sub
    Private Sub txtCc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' Digits and control keys are passed on to the form's own KeyPress processing; all
            ' other characters are blocked.
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Redirects focus to the first empty earlier level, so the fourth box is never filled before
    ''' the levels above it.
    ''' </summary>
    Private Sub txtCc4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc4.GotFocus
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
    ''' <summary>
    ''' The catalog returns a spaced key, and fixed positions split it into the boxes. For example,
    ''' "1101 0001 0002 0003" takes characters 1, 6, 11 and 16, four each. Filling each box fires
    ''' its TextChanged lookup, and any exception is swallowed.
    ''' </summary>
    Private Sub mniConCatCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatCta.Click
        Try
            Dim ObjFrm As New frmCxc_CatCtaDesMay

            ObjFrm.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1.Focus()
            Else
                txtCc1.Text = Mid(modClaveCnt, 1, 4)
                txtCc2.Text = Mid(modClaveCnt, 6, 4)
                txtCc3.Text = Mid(modClaveCnt, 11, 4)
                txtCc4.Text = Mid(modClaveCnt, 16, 4)
                Call Inicializa_MensajeCuenta()
                ' Verifica_Cc overwrites strCtaContab, so the chosen key is saved in strCtaContabX
                ' and restored. The Select below can then use its length to tell how many levels
                ' to display.
                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Call Verifica_Cc()
                strCtaContab = strCtaContabX
                Select Case Len(strCtaContab)
                    Case 4
                        Call Exhibe_Mayor()
                    Case 9
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                    Case 14
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                        Call Exhibe_Sub2()
                    Case 19
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                        Call Exhibe_Sub2()
                        Call Exhibe_Sub3()
                    Case Else
                        strCtaM123 = ""
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub mnuAltCtaContab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltCtaContab.Click
        Dim objFrm As New frmcxc_AltaCtaContab

        objFrm.ShowDialog()
        txtCc1.Focus()
    End Sub

    ''' <summary>
    ''' Clearing the boxes raises their TextChanged handlers, but those act only when a box reaches
    ''' its full length, so no lookups run.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        txtCve.Text = ""
        txtTabIva.Text = ""
        txtCopiaZon.Text = ""
        lblIva.Text = ""
        txtDesc.Text = ""
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""

        Inicializa_MensajeCuenta()

        ErrorProv.SetError(txtDesc, "")
        ErrorProv.SetError(txtTabIva, "")
    End Sub

    ''' <summary>
    ''' The key box is not included here. Callers enable or disable it separately, because it is
    ''' locked while editing and free while idle.
    ''' </summary>
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txtTabIva.Enabled = bolValor
        txtDesc.Enabled = bolValor
        txtCopiaZon.Enabled = bolValor
        fraCuenta.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Looks up the typed key and copies the row into the form by column position. Column 1 is the
    ''' description, 2 the account, 3 the account name, 4 the IVA table and 5 the copy e-mail.
    ''' </summary>
    Private Sub Leer_Zona()
        Try
            bolExisteZon = False
            ' The connection is closed and disposed at the end of every method that uses it, so
            ' the connection string is assigned again before each Open.
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " & PreparaStr(txtCve.Text)
            cmdZon = New SqlClient.SqlCommand(strZon, cnnBDOpe)
            dapZon.SelectCommand = New SqlClient.SqlCommand(strZon, cnnBDOpe)
            darZon = cmdZon.ExecuteReader
            If darZon.HasRows Then
                If darZon.Read Then
                    'Aquí se leen los campos
                    'Descripción de zona
                    Try
                        txtDesc.Text = darZon.GetString(1).Trim
                    Catch ex As Exception

                    End Try

                    'Cuenta contable y la desc. (Nom)
                    Try
                        strCtaContab = darZon.GetString(2).Trim
                        strDescX = darZon.GetString(3).Trim
                    Catch
                        strCtaContab = ""
                        strDescX = ""
                    End Try

                    ' Account boxes are filled only while the interface is active. The stored
                    ' spaced key is split at positions 1, 6, 11 and 16, and each box then runs its
                    ' own lookup.
                    If staCnx = "1" Then
                        Try
                            strCtaContabX = strCtaContab
                            txtCc1.Text = Mid(strCtaContabX, 1, 4)
                            txtCc2.Text = Mid(strCtaContabX, 6, 4)
                            txtCc3.Text = Mid(strCtaContabX, 11, 4)
                            txtCc4.Text = Mid(strCtaContabX, 16, 4)
                        Catch ex As Exception

                        End Try
                    End If

                    'Tabla de iva
                    Try
                        strTabIva = darZon.GetString(4).Trim
                    Catch
                        strTabIva = "0"
                    End Try
                    ' Assigning the table key raises txtTabIva_TextChanged, which looks up and
                    ' displays the IVA percentage.
                    txtTabIva.Text = strTabIva

                    'Copia de correo de la zona
                    Try
                        strCopZon = darZon.GetString(5).Trim
                    Catch
                        strCopZon = ""
                    End Try
                    txtCopiaZon.Text = strCopZon

                    ' Set only after a row is read, so Proceso_grabar inserts when the key was not
                    ' found.
                    bolExisteZon = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If darZon IsNot Nothing Then
                darZon.Close()
            End If
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Validates the description first and then, only with the interface active, the account. It
    ''' then chooses UPDATE or INSERT from bolExisteZon. On success, or after a caught exception, it
    ''' clears the form; a failed statement exits early and leaves the entered data in place.
    ''' </summary>
    Private Sub Proceso_grabar()
        If ValidaDesc() = False Then
            txtDesc.Focus()
            Exit Sub
        End If

        If staCnx = "1" Then
            If ValidaCtaContab() = False Then
                Exit Sub
            End If
        Else
            ' Without the accounting interface, the account and its name are blanked, and
            ' PreparaStr turns those blanks into NULL in the statement.
            strCtaContab = ""
            strDescX = ""
        End If

        If staCnx = "1" Then
            strDescX = ""
            ' strDesc holds the description that Verifica_Cc read for the full account during
            ' ValidaCtaContab. It is cut to 100 characters before being stored.
            strDescX = strDesc.Trim
            If Len(strDescX) > 100 Then
                strDescX = Mid(strDescX, 1, 100)
            End If
        End If

        strTabIva = txtTabIva.Text.Trim
        ' An empty IVA table is stored as "0", never as NULL.
        If Len(strTabIva) = 0 Then
            strTabIva = "0"
        End If

        strCopZon = txtCopiaZon.Text.Trim

        Try
            If bolExisteZon = True Then
                strZon = "UPDATE OpeZon SET OpeZon_Des = " & PreparaStr(txtDesc.Text) & " ,OpeZon_Cta = " & PreparaStr(strCtaContab) & " ,OpeZon_Nom = " & PreparaStr(strDescX) & " ,OpeZon_Iva = " & PreparaStr(strTabIva) & " ,OpeZon_Ema = " & PreparaStr(strCopZon) & " WHERE OpeZon_Cve = " & PreparaStr(txtCve.Text)
                dapZon.UpdateCommand = New SqlClient.SqlCommand(strZon, cnnBDOpe)
                strDatos = strZon
                ' The log entry is written after the statement runs. Actualiza_datos shows its own
                ' errors and flags them, and a failed statement leaves the form as it is.
                Call Actualiza_datos()
                If bolErrorDatos = True Then
                    Exit Sub
                End If
                ' M marks a modification; the insert branch uses A and the delete path B.
                strTipo = "M"
                strActividad = "Modificación: Zona, " & txtCve.Text & ", " & txtDesc.Text.Trim
                Call Registra_seguridad()
                Beep()
            Else
                ' Set before the insert runs and reset if it fails, so a retry after an error
                ' still inserts instead of updating.
                bolExisteZon = True
                ' The values follow the same column order that Leer_Zona reads back: key,
                ' description, account, account name, IVA table, copy e-mail.
                strZon = "INSERT INTO OpeZon VALUES (" & PreparaStr(txtCve.Text) & "," & PreparaStr(txtDesc.Text) & "," & PreparaStr(strCtaContab) & "," & PreparaStr(strDescX) & "," & PreparaStr(strTabIva) & "," & PreparaStr(strCopZon) & ")"
                dapZon.InsertCommand = New SqlClient.SqlCommand(strZon, cnnBDOpe)
                strDatos = strZon
                Call Actualiza_datos()
                If bolErrorDatos = True Then
                    bolExisteZon = False
                    Exit Sub
                End If
                strTipo = "A"
                strActividad = "Alta: Zona, " & txtCve.Text & ", " & txtDesc.Text.Trim
                Call Registra_seguridad()
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapZon.Dispose()
        End Try
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Returns the form to its idle state: all fields cleared, edit controls off, and the key box
    ''' enabled and focused.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Call Inicializar_camposTxt()
        Call ActivarInactivar_campos(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the table in txtTabIva. Column 1 is read as the percentage and column 2 as the diot
    ''' key, which defaults to "0" when it cannot be read. bolExisteIva becomes True only when a row
    ''' is read.
    ''' </summary>
    Private Sub Leer_Iva()
        Try
            bolExisteIva = False
            cnnBDOpeIva.ConnectionString = modstrcnnBDOpe
            cnnBDOpeIva.Open()
            strIva = "SELECT * FROM OpeIva WHERE OpeIva_Clave = " & PreparaStr(txtTabIva.Text)
            cmdIva = New SqlClient.SqlCommand(strIva, cnnBDOpeIva)
            dapIva.SelectCommand = New SqlClient.SqlCommand(strIva, cnnBDOpeIva)
            darIva = cmdIva.ExecuteReader
            If darIva.HasRows Then
                If darIva.Read Then
                    'Porciento de iva 
                    Try
                        decPiv = darIva.GetDecimal(1)
                        lblIva.Text = Format(decPiv, "###0.0000")
                    Catch

                    End Try
                    'Clave de diot
                    Try
                        strDiot = darIva.GetString(2)
                    Catch ex As Exception
                        strDiot = "0"
                    End Try

                    bolExisteIva = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIva.Dispose()
            dapIva.Dispose()
            If darIva IsNot Nothing Then darIva.Close()
            cnnBDOpeIva.Close()
            cnnBDOpeIva.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Refuses the delete while the zone is referenced. Clients, suppliers and the accounting table
    ''' are checked in that order, and the first hit stops the process. A confirmed delete goes
    ''' through Actualiza_datos, and the form is cleared whatever the outcome.
    ''' </summary>
    Private Sub Proceso_borrar()
        strZon = "SELECT * FROM OpeCli WHERE OpeCli_Zon = " & PreparaStr(txtCve.Text)
        Call Existe_Zona()
        If bolExisteZon = True Then
            MessageBox.Show("No se permite la baja de esta zona" & vbCr & txtCve.Text & "  " & txtDesc.Text.Trim & vbCr & "Ya que está asignada a un cliente. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            strZon = "SELECT * FROM OpePrv WHERE OpePrv_Zon = " & PreparaStr(txtCve.Text)
            Call Existe_Zona()
            If bolExisteZon = True Then
                MessageBox.Show("No se permite la baja de esta zona" & vbCr & txtCve.Text & "  " & txtDesc.Text.Trim & vbCr & "Ya que está asignada a un proveedor. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                strZon = "SELECT * FROM OpeTri WHERE OpeTri_Zon = " & PreparaStr(txtCve.Text)
                Call Existe_Zona()
                If bolExisteZon = True Then
                    MessageBox.Show("No se permite la baja de esta zona" & vbCr & txtCve.Text & "  " & txtDesc.Text.Trim & vbCr & "Ya que está asignada en la tabla de " & vbCr & "cuentas para aplicación contable. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Respuesta = MessageBox.Show("Desea borrar la zona:" & vbCr & txtCve.Text & " " & txtDesc.Text.Trim & " ?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If Respuesta = vbYes Then
                        Try
                            strZon = "DELETE OpeZon WHERE OpeZon_Cve = " & PreparaStr(txtCve.Text)
                            dapZon.DeleteCommand = New SqlClient.SqlCommand(strZon, cnnBDOpe)
                            strDatos = strZon
                            Call Actualiza_datos()
                            If bolErrorDatos = True Then
                                Exit Sub
                            End If
                            strTipo = "B"
                            strActividad = "Baja: Zona, " & txtCve.Text & ", " & txtDesc.Text.Trim
                            Call Registra_seguridad()
                            Beep()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString)
                        Finally
                            dapZon.Dispose()
                        End Try
                    End If
                End If
            End If
        End If
        Call Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Runs whatever query the caller left in strZon and reports whether it returned any row. A
    ''' query error counts as "rows exist", so a failed check blocks the delete.
    ''' </summary>
    Private Sub Existe_Zona()
        Try
            bolExisteZon = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdZon = New SqlClient.SqlCommand(strZon, cnnBDOpe)
            dapZon.SelectCommand = New SqlClient.SqlCommand(strZon, cnnBDOpe)
            darZon = cmdZon.ExecuteReader
            If darZon.HasRows Then
                bolExisteZon = True
            End If
        Catch ex As Exception
            bolExisteZon = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If darZon IsNot Nothing Then darZon.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Executes the statement in strDatos on a fresh connection. bolErrorDatos tells callers
    ''' whether it failed, and they must check it before logging or continuing.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolErrorDatos = False
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            bolErrorDatos = True
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared message table used by the validation routines.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub

    ''' <summary>
    ''' Rejects an empty description or one that starts with a space, and then one containing an
    ''' apostrophe. For example, "North" passes, " North" fails with message 0, and "O'Neil" fails
    ''' with message 1.
    ''' </summary>
    Private Function ValidaDesc() As Boolean
        If txtDesc.Text = "" Or Len(txtDesc.Text) = 0 Or Mid(txtDesc.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtDesc, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtDesc, "")
            strTemporal = txtDesc.Text
            Call Valida_campoComilla()
            If bolError = True Then
                Beep()
                ErrorProv.SetError(txtDesc, MsgErr(1))
                Return False
            Else
                ErrorProv.SetError(txtDesc, "")
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Scans strTemporal one character at a time and sets bolError at the first apostrophe; an
    ''' empty string leaves bolError False.
    ''' </summary>
    Private Sub Valida_campoComilla()
        bolError = False
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal. Blank or whitespace-only text becomes NULL. Anything else
    ''' has its apostrophes doubled, is trimmed and is wrapped in quotes, so " ab'c " becomes
    ''' 'ab''c'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return ("'" & strValor.Trim() & "'")
        End If
    End Function

    ''' <summary>
    ''' Shows the message chosen by intMensaje. A delete question stores the answer in Respuesta;
    ''' values other than 1 and 2 show nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub
#Region " CntCat "
    'lee cta contab y desc. de Cnt
    Private Sub Leer_CtaContab()
        ' Cleared first, so a lookup that finds no row leaves the description empty instead of
        ' keeping an earlier one.
        strDesc = ""
        Try
            bolExisteCnt = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            ' Looks up the spaced key in strCtaContab. On a hit, column 1 becomes strDesc and
            ' bolExisteCnt is set.
            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = " & PreparaStr(strCtaContab)
            cmdCuenta = New SqlClient.SqlCommand(strCuenta, cnnBDCnt)
            dapCuenta.SelectCommand = New SqlClient.SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader
            If darCuenta.HasRows Then
                If darCuenta.Read Then
                    strDesc = darCuenta.GetString(1).Trim
                    bolExisteCnt = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCuenta.Dispose()
            dapCuenta.Dispose()
            If darCuenta IsNot Nothing Then darCuenta.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    'Concatena las 4 cajas de texto con el mae de cta.
    Private Sub Verifica_Cc()

        ' Works on the box texts without separators, so 8, 12 and 16 characters mean two, three
        ' and four levels. For each, it shows the names of the parent levels, checks for
        ' next-level children and finally reads the full account. For example, "1101" and "0001"
        ' give "11010001", which Agregar_espacios turns into "1101 0001"; the check then looks for
        ' 14-character keys that start with it.
        strClave = txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim
        strClave = strClave.Trim
        If Len(strClave) <> 0 Then
            Call Agregar_espacios()
            Call Inicializa_MensajeCuenta()
            ' Starts at True, so a lone major account (length 4) or any other unmatched length
            ' counts as having subaccounts and is rejected by the callers.
            bolExisteNivInf = True
            Select Case Len(strClave)
                Case 8
                    ' Each parent-level read temporarily replaces strCtaContab, because
                    ' Leer_CtaContab reads that field. The full key is restored right after each
                    ' read.
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Matches only direct children: keys whose first 9 characters equal this
                    ' two-level key and whose total length is 14, one level deeper.
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                    Call Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) + " " + Mid(strCtaContab, 6, 4)
                    Call Leer_CtaContab()
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                    Call Leer_NivelInf()
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) + " " + Mid(strCtaContab, 6, 4)
                    Call Leer_CtaContab()
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) + " " + Mid(strCtaContab, 6, 4) + " " + Mid(strCtaContab, 11, 4)
                    Call Leer_CtaContab()
                    lblSub2.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Four levels are the deepest format, so no query is needed.
                    bolExisteNivInf = False
            End Select
            ' The last read is of the full account. It sets bolExisteCnt and leaves the account's
            ' own description in strDesc for the callers' messages and for saving.
            Call Leer_CtaContab()
        Else
            txtCc1.Focus()
        End If
    End Sub
    Private Sub Agregar_espacios()
        ' Rebuilds the spaced key in strCtaContab from the concatenated boxes, for example
        ' "110100010002" becomes "1101 0001 0002".
        strClave = txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim
        strClave = strClave.Trim
        strCtaContab = ""
        ' Any other length, such as 5 to 7, leaves strCtaContab empty.
        Select Case Len(strClave)
            Case 1, 2, 3, 4
                strCtaContab = Mid(strClave, 1, 4)
            Case 8
                strCtaContab = Mid(strClave, 1, 4) + " " + Mid(strClave, 5, 4)
            Case 12
                strCtaContab = Mid(strClave, 1, 4) + " " + Mid(strClave, 5, 4) + " " + Mid(strClave, 9, 4)
            Case 16
                strCtaContab = Mid(strClave, 1, 4) + " " + Mid(strClave, 5, 4) + " " + Mid(strClave, 9, 4) + " " + Mid(strClave, 13, 4)
        End Select
    End Sub
    Private Sub Inicializa_MensajeCuenta()
        lblMayor.Text = ""
        lblSub1.Text = ""
        lblSub2.Text = ""
        lblSub3.Text = ""
    End Sub
    ''' <summary>
    ''' Runs the procedure call held in strNomCta on its own connection and leaves the single
    ''' returned value in strCtaM123.
    ''' </summary>
    Private Sub Leer_NomCta()
        strCtaM123 = Nothing
        Try
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()
            cmdNomCta = New SqlClient.SqlCommand(strNomCta, cnnBDCntNomCta)
            ' If no row comes back, ExecuteScalar returns Nothing, which callers treat as a
            ' nonexistent account. If the call fails, strCtaM123 stays Nothing as well.
            strCtaM123 = cmdNomCta.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets bolExisteNivInf when the strNivInf query returns any row. A query error also sets it,
    ''' so an account is never accepted as last-level when the check could not run.
    ''' </summary>
    Private Sub Leer_NivelInf()
        Try
            bolExisteNivInf = False
            cnnBDCnt2.ConnectionString = modstrcnnBDCnt
            cnnBDCnt2.Open()
            cmdNivInf = New SqlClient.SqlCommand(strNivInf, cnnBDCnt2)
            dapNivInf.SelectCommand = New SqlClient.SqlCommand(strNivInf, cnnBDCnt2)
            darNivInf = cmdNivInf.ExecuteReader
            If darNivInf.HasRows Then
                bolExisteNivInf = True
            End If
        Catch ex As Exception
            bolExisteNivInf = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNivInf.Dispose()
            dapNivInf.Dispose()
            If darNivInf IsNot Nothing Then darNivInf.Close()
            cnnBDCnt2.Close()
            cnnBDCnt2.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each Exhibe_ routine builds the key from the boxes down to its level, fetches the name
    ''' through the matching procedure and shows it or clears the label. The routine also leaves the
    ''' result in strCtaM123 for ValidaCtaContab.
    ''' </summary>
    Private Sub Exhibe_Mayor()
        strCtaContab = txtCc1.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblMayor.Text = strCtaM123.Trim
        Else
            lblMayor.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub1()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub1.Text = strCtaM123.Trim
        Else
            lblSub1.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub2()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub2.Text = strCtaM123.Trim
        Else
            lblSub2.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub3()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub3.Text = strCtaM123.Trim
        Else
            lblSub3.Text = ""
        End If
    End Sub
    'VALIDA CON EL CATALOGO DE CUENTAS
    Private Function ValidaCtaContab() As Boolean
        ' The four boxes are joined here, and the trim removes the trailing separators
        ' left by empty boxes. For example, with only the first box filled the key is "1101",
        ' length 4.
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        strCtaContab = strCtaContab.Trim
        ' Refreshes every level label down to the entered depth. The result of the deepest call
        ' stays in strCtaM123 and decides existence. A length that matches no full level, such as
        ' "1101 01" with 7 characters, sets an empty name and is reported as missing.
        Select Case Len(strCtaContab)
            Case 4
                Call Exhibe_Mayor()
            Case 9
                Call Exhibe_Mayor()
                Call Exhibe_Sub1()
            Case 14
                Call Exhibe_Mayor()
                Call Exhibe_Sub1()
                Call Exhibe_Sub2()
            Case 19
                Call Exhibe_Mayor()
                Call Exhibe_Sub1()
                Call Exhibe_Sub2()
                Call Exhibe_Sub3()
            Case Else
                strCtaM123 = ""
        End Select

        ' An empty string compares equal to Nothing here, so the Case Else path also fails.
        If strCtaM123 = Nothing Then
            MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            'valida que la cuenta contable puesta sea de último nivel
            Call Verifica_Cc()
            ' Verifica_Cc rebuilt strCtaContab in the same spaced form, so the message shows the
            ' key as entered.
            If bolExisteNivInf = True Then
                MessageBox.Show("Sólo se permiten cuentas contables de último nivel." & vbCr & "La cuenta " & vbCr & strCtaContab & " " & strDesc & vbCr & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        Return True
    End Function

#End Region
    'Conexión a la Base de datos de Contabilidad
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                PruebaConexion_BDCnt = ""
            Catch ex As Exception
                PruebaConexion_BDCnt = ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            PruebaConexion_BDCnt = ""
        End If

    End Function
    'intercambio con datos de las aplicaciones directas
    Private Sub Carga_controles()
        ' Positions in ctrlMenu line up with the cases in Autoriza_Opciones: 1 is account creation
        ' and 2 is IVA table creation.
        ctrlMenu(1) = mnuAltCtaContab
        ctrlMenu(2) = mnuAltIva
    End Sub
    Private Sub Autoriza_Opciones()
        ' intJ is a class field that Autoriza_opcion also uses as the ctrlMenu index, so the loop
        ' counter and the array position stay the same.
        For intJ = 1 To intMaxOpc
            Select Case intJ
                Case 1              '"Altas y modificaciones"
                    intAut = 28
                    Call Autoriza_opcion()
                Case 2
                    intAut = 29
                    Call Autoriza_opcion()
            End Select
        Next
    End Sub
    Private Sub Autoriza_opcion()
        ' modOpciones is read as one flag character per option. For example, if character 28 is
        ' "1", the account-creation menu is enabled. A string too short to reach that position
        ' gives "" and disables the option.
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub
    Private Sub Conexion_a_Contabilidad()
        ' The connection test sets the state first, and a "0" in the first position of modVecCxc
        ' then overrides it. The manual switch therefore disables the interface even when the
        ' database answers.
        If PruebaConexion_BDCnt() <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada.  " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Activada.  " & vbCr & modstrBDCnt)
            staCnx = "1"
            modIntCnx = 1
            mIntCnt = 1
            lblBDCnt.ForeColor = Color.Green
        End If

        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        End If
        ' Copies the final state to modStaCnx, so the value set here is also available outside
        ' this form.
        modStaCnx = staCnx
    End Sub

    Private Sub ConsultaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
        Try
            Dim ObjFrm As New frmCxc_ConsultarZonas

            ObjFrm.ShowDialog()

            ' An empty shared key means nothing was chosen. Otherwise, assigning it loads the zone
            ' through txtCve_TextChanged.
            If modClaveZon = "" Then
                txtCve.Focus()
            Else
                txtCve.Text = modClaveZon
                txtDesc.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        ' Exceptions from the save are swallowed here, so the user sees only the messages
        ' Proceso_grabar itself shows.
        Try
            Proceso_grabar()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Try
            ' The delete attempt is followed by a full reset to key entry, whether the zone was
            ' deleted, refused or the attempt failed.
            Proceso_borrar()
        Catch ex As Exception

        End Try


        txtCve.Enabled = True
        Proceso_cancelar()
        txtCve.Focus()
    End Sub
End Class
End Namespace
