' Windows Forms screen that records receivable charges and payments against a customer, one field
' at a time. Load sets up paths, the working month, the accounting connection, the controls and
' connection strings for the two previous fiscal-year databases. Entry runs customer code, then
' movement type, then document. Each field unlocks the next once its text reaches full length.
' After the type lookup, strNatu chooses the path: "0" registers a new charge document and "1"
' applies a payment to an existing one. Grabar_Registro checks the entry before Proceso_Grabar,
' Finalizar_registro logs it and resets the screen, and Ejecutar_Recibo starts an external
' invoicing program.
Namespace WelnoNo
Partial Public Class frmCxc_Movimientos
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñado de Windows Forms "

#End Region

    Private Sub frmCxc_Movimientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a 64-bit processor the 32-bit Program Files folder is used, so strPf points where
        ' Ejecutar_Recibo later looks for the external invoicing executable.
        strPf = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPf = "AMD64" Then
            strPf = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPf = System.Environment.GetEnvironmentVariable("programfiles")
        End If

        Call Msg_Error()
        ' The current month is padded to two characters: month 5 gives "5", and StrDup(1, "0")
        ' adds "0" to make "05".
        modMesOpe = StrDup(2 - Len(Month(Today).ToString.Trim()), "0") & Month(Today).ToString.Trim
        modMesOpe = StrDup(2 - Len(modMesOpe.Trim()), "0") & modMesOpe.Trim

        Call Nombre_Mes()
        Call Conexion_a_Contabilidad()
        Call Inicializar_Campos()
        Me.grdCdx2.CaptionBackColor = Color.Orange
        Call Carga_controles()
        Call Autoriza_Opciones()
        NuevoToolStripButton.Enabled = False

        ''Ejecuta sólo una vez en su inicio
        intLoad = 0
        Call Cargar_cmbNum()
        intLoad = 1
        ' Index 1 is the second entry, so the list must hold at least two items or an exception is
        ' raised.
        cmbNum.SelectedIndex = 1
        txtCli.Enabled = True

        If staCnx = "1" Then
            Call Validar_TipoDePoliza()
        End If

        modBanDoc = False

        ' Database names for the two prior fiscal years: if modAno is N, strBDCnt1 ends in N-1 and
        ' strBDCnt2 in N-2. Connection pooling is turned off in both strings.
        intAno = modAno - 1
        strBDCnt1 = "BDCnt_" & modClaveLicencia & "_" & intAno.ToString()
        strcnnBDCnt1 = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & strBDCnt1 & ";POOLING=FALSE"
        intAno = modAno - 2
        strBDCnt2 = "BDCnt_" & modClaveLicencia & "_" & intAno.ToString()
        strCnnBDCnt2 = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & strBDCnt2 & ";POOLING=FALSE"

        ' A non-empty result from the connection test marks that prior-year database as
        ' unreachable, and its flag is set False.
        If PruebaConexion_BDCntAnt1("", "", "") <> "" Then
            bolCnxBDCntAnt1 = False
        Else
            bolCnxBDCntAnt1 = True
        End If
        If PruebaConexion_BDCntAnt2("", "", "") <> "" Then
            bolCnxBDCntAnt2 = False
        Else
            bolCnxBDCntAnt2 = True
        End If
        Autoriza_botones()

        ''Ajusta tamaño y resolución de formas 
        ''y activa uso de teclas tab como enter
        Dim myResizeForm As New claseResizeForm
        myResizeForm.ResizeForm(Me, mWidht, mHeight)

        ''Ajusta tamaño y resolución del grid
        mGrd = grdCdx2
        myResizeForm.ResizeGrid()

        ''Centra forma en pantalla
        CenterToScreen()

        ''Importa LOGOTIPO DE LA EMPRESA Y DEL SISTEMA
        Dim myLogo As New claseLogoSierra
        myLogo.clase_ExhibeLogo()
        ' Failures loading the logo or icon are swallowed, so the form still opens without them.
        Try : PicLogo.Image = myLogo.clase_picLogo1c : Catch ex1 As Exception : End Try
        Try : Icon = myLogo.clase_icon : Catch ex2 As Exception : End Try
        txtCli.Focus()
    End Sub

    Private Sub frmCxc_Movimientos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub
#Region "Control"
    ''' <summary>
    ''' Starts the external invoicing program for the current customer and waits for it to close.
    ''' Any failure to start it is reported as the program not being installed. mPagSinFac is set
    ''' back to 0 whether or not the launch succeeds.
    ''' </summary>
    Private Sub Ejecutar_Recibo()
        Dim bolValor As Boolean = True

        Cursor.Current = Cursors.WaitCursor

        Try
            strCveCli = mCli
            strImp = mImp
            ' The document reference is mDoc unless mRef holds a value other than "0". In that
            ' case mRef is zero-padded to eight characters, so "123" becomes "00000123". If mRef
            ' is already longer than eight, StrDup throws, the error is ignored and mRef is used
            ' unchanged.
            If mRef = "" Or mRef = "0" Then
                strFac = mDoc
            Else
                Try : mRef = StrDup(8 - Len(mRef), "0") & mRef : Catch ex As Exception : End Try
                strFac = mRef
            End If

            ' When bolSta is False, the program gets mode 3 with customer, amount and document,
            ' and only if mPagSinFac is 0. When bolSta is True, it gets mode 3 alone.
            Select Case bolSta
                Case False
                    If mPagSinFac = 0 Then
                        ' WaitForExit blocks this form until the external program ends.
                        System.Diagnostics.Process.Start(strPf & strDirZalvirio & "\Facturación Rfc\ZalvirioRfc.exe", "3 " & strCveCli & " " & strImp & " " & strFac).WaitForExit()
                    End If
                Case bolValor
                    System.Diagnostics.Process.Start(strPf & strDirZalvirio & "\Facturación Rfc\ZalvirioRfc.exe", "3").WaitForExit()
            End Select
        Catch ex As Exception
            Beep()
            MessageBox.Show("No está instalado el sistema de facturación", "Software no instalado", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

        '' Devuelve la secuencia normal al pedir pago facturaras
        mPagSinFac = 0

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs the checks in order: the document-sum or overpayment rule, ValidaCampos, the
    ''' audited-month block, then document and bank existence. Only after all of these pass does it
    ''' call Proceso_Grabar. bolStaImp is set False only after a successful save; every early exit
    ''' leaves it True.
    ''' </summary>
    Private Sub Grabar_Registro()
        bolStaImp = True

        ' The working month comes from the movement date, not today, so the audited-month check
        ' and anything reading modMesOpe use the month being posted.
        modMesOpe = StrDup(2 - Len(Month(dtpFec.Value.Date).ToString.Trim()), "0") & Month(dtpFec.Value.Date).ToString.Trim
        modMesOpe = StrDup(2 - Len(modMesOpe.Trim()), "0") & modMesOpe.Trim

        ' Character 13 of modVecCxc is checked first. When it is "1", a payment is refused unless
        ' modDecFalta is zero, and character 12 is not consulted.
        If Mid(modVecCxc, 13, 1) = "1" Then
            Select Case strNatu
                Case "0"
                Case "1"
                    If modDecFalta <> 0 Then
                        MessageBox.Show("La suma de documentos no es igual al importe del pago", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtImp.Focus()
                        Exit Sub
                    End If
            End Select
        ElseIf Mid(modVecCxc, 12, 1) = "1" Then
            Select Case strNatu
                Case "0"
                Case "1"
                    ' bolImp is cleared before Validar_Documento so a True left from an earlier
                    ' call cannot block this payment. A True afterwards means the payment exceeds
                    ' the document.
                    bolImp = False
                    Call Validar_Documento()
                    If bolImp = True Then
                        Beep()
                        MessageBox.Show("El pago excede al importe del documento.", "Pago no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtImp.Focus()
                        Exit Sub
                    End If
            End Select
        End If

        If ValidaCampos() = False Then Exit Sub
        ''Si la cuantificación del avance está circunscrita a un mes específico
        ''condiciona el registro de información a ese mes. Al momento de registrar
        ''cada movimiento se compara la natulareza de la cuenta contra el mes de aplicación
        ''Si intentan registrar información en cuentas de resultados lo impedirá esta rutina
        If mIntCnt = 1 Then
            ''Si el sistema conta-contable está conectado con la Base de Datos
            If Mid(modVecAud, Month(dtpFec.Value.Date), 1) = "1" Then
                Beep()
                ' The month number indexes modVecAud, so a March date reads its third character. A
                ' "1" there blocks saving, but only when mIntCnt is 1.
                MessageBox.Show("El mes " & StrDup(2 - Len(Month(dtpFec.Value).ToString()), "0") & Month(dtpFec.Value).ToString() & " está auditado." & vbCr & _
                        "Si hay conexión a la Base de Datos, " & vbCr & _
                        "pero no se permiten movimientos porque" & vbCr & _
                        "el mes contable está auditado.", "Movimiento no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtpFec.Focus()
                Exit Sub
            End If
        End If
        strNum = cmbNum.SelectedItem
        ' strClave joins the trimmed document text and the selected number with no separator.
        strClave = txtDoc.Text.Trim & strNum
        Select Case strNatu
            Case "0"
                ' A charge must create a new document, so the lookup matches document and number
                ' across all customers, and any hit rejects the entry.
                strDoc = "SELECT * FROM vwDoc WHERE aDoc = " & PreparaStr(txtDoc.Text.Trim) & " AND aNum = " & PreparaStr(cmbNum.SelectedItem)
                Call Leer_Doc()
                If bolExisteDoc Then
                    Beep()
                    Me.ErrorProv.SetError(Me.txtDoc, "El documento ya existe")
                    txtDoc.Focus()
                    Exit Sub
                End If
            Case "1"
                ' A payment must name an existing document of this customer. The check is skipped
                ' when the document text has a numeric value of zero, for example when it is empty
                ' or all zeros.
                If Val(txtDoc.Text) <> 0 Then
                    strDoc = "SELECT * FROM vwDoc WHERE aCli = " & PreparaStr(txtCli.Text.Trim) & " AND aDoc = " & PreparaStr(txtDoc.Text.Trim) & " AND aNum = " & PreparaStr(cmbNum.SelectedItem)
                    Call Leer_Doc()
                    If bolExisteDoc = False Then
                        Beep()
                        Me.ErrorProv.SetError(Me.txtDoc, "El documento_numero_cliente no existe")
                        txtDoc.Focus()
                        Exit Sub
                    End If
                End If
                ' Bank validation runs only when modStaCnx is "1". The bank must exist and must
                ' have a non-empty strCtaContab after Leer_Banco and Exhibe_Saldo run.
                If modStaCnx = "1" Then
                    Call Leer_Banco()
                    If bolExisteBan Then
                        Me.ErrorProv.SetError(Me.txtBan, "")
                        Call Exhibe_Saldo()
                        If Len(strCtaContab) = 0 Then
                            Beep()
                            Me.ErrorProv.SetError(Me.txtBan, "El banco no tiene asignada cuenta contable")
                            txtBan.Focus()
                            Exit Sub
                        Else
                            Me.ErrorProv.SetError(Me.txtBan, "")
                        End If
                    Else
                        Beep()
                        Me.ErrorProv.SetError(Me.txtBan, "No existe el banco")
                        txtBan.Focus()
                        Exit Sub
                    End If
                End If
        End Select
        Call Proceso_Grabar()
        bolStaImp = False
    End Sub
    ''' <summary>
    ''' The activity text is built from the screen fields, so it must be composed before
    ''' Inicializar_Campos clears them. The record goes to the security log with type "A" before the
    ''' form returns to customer entry.
    ''' </summary>
    Private Sub Finalizar_registro()
        strCveCli = txtCli.Text
        strCveTip = txtTip.Text
        ''Bitácora de seguridad
        strTipo = "A"    ''Alta
        strActividad = "Alta: Documento " & txtDoc.Text.Trim & ", " & dtpFec.Value.ToShortDateString & ", " & txtCli.Text.Trim & "  " & lblCli.Text.Trim & ", " & strClavePol
        Call Registra_seguridad()
        Call Inicializar_Campos()
        NuevoToolStripButton.Enabled = False
        txtCli.Enabled = True
        txtCli.Focus()
    End Sub
#End Region
#Region "Dcl. registros programa"
    Private Sub txtCli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        ' The lookup fires only when the text reaches MaxLength. Typed digits reach it directly,
        ' and a shorter code reaches it through the padding in txtCli_KeyDown.
        If Len(txtCli.Text) = Me.txtCli.MaxLength Then
            Call Leer_Cli()
            If bolExisteCli Then
                ' mCli keeps the accepted customer code for Ejecutar_Recibo. The field is then
                ' locked so the customer cannot change while the rest of the movement is entered.
                mCli = Me.txtCli.Text
                Me.txtCli.Enabled = False
                Me.txtTip.Enabled = True
                Me.ErrorProv.SetError(Me.txtCli, "")
                NuevoToolStripButton.Enabled = True
                Call Exhibe_Saldos2()
                Me.txtTip.Focus()
            Else
                Beep()
                Me.ErrorProv.SetError(Me.txtCli, "El cliente no existe")
                Me.txtCli.Focus()
            End If
        End If
    End Sub
    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Len is used as a condition, so any non-empty text is padded to five characters: "12"
            ' becomes "00012".
            If Len(txtCli.Text) Then
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If
    End Sub
    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        ' Return, Tab and Escape are swallowed so they insert nothing. Only digits and control
        ' keys such as Backspace reach the text box.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtTip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTip.TextChanged
        ' Same full-length trigger as the customer field. The type lookup leaves strNatu choosing
        ' between the charge layout and the payment layout.
        If Len(txtTip.Text) = Me.txtTip.MaxLength Then
            Call Leer_Tip()
            If bolExisteTip Then
                Me.txtTip.Enabled = False
                ' Charge layout: document entry is enabled, the number list is disabled, and the
                ' UUID field is enabled. Date, due date, days, amount and description are filled
                ' in and then left disabled.
                Select Case strNatu
                    Case "0"
                        Me.chkAnt.Visible = False
                        Call Tool_Tip3()
                        Me.txtDoc.Enabled = True
                        Me.cmbNum.Enabled = False
                        Me.txtImp.Enabled = True
                        Me.dtpFec.Enabled = True
                        Me.dtpVen.Enabled = True
                        Me.txtDias.Enabled = True
                        Me.txtDes.Enabled = True
                        Me.lblTipPol.Text = modPolCar
                        ' If modAno is the current year the movement date is today; otherwise it
                        ' is fixed to December 31 of modAno.
                        If Val(modAno) = Val(Today.Year.ToString) Then
                            Me.dtpFec.Value = Today.Date.ToShortDateString
                        Else
                            Me.dtpFec.Value = New Date(modAno, 12, 31)
                        End If
                        If intDias > 0 Then
                            ' A positive intDias moves the due date forward, so 30 days gives a
                            ' due date 30 days after the movement date; otherwise both dates
                            ' match.
                            Me.dtpVen.Value = Me.dtpFec.Value.AddDays(intDias).ToShortDateString
                        Else
                            Me.dtpVen.Value = Me.dtpFec.Value.ToShortDateString
                        End If
                        Me.txtDias.Text = intDias.ToString
                        Me.txtImp.Enabled = False
                        Me.dtpFec.Enabled = False
                        Me.dtpVen.Enabled = False
                        Me.txtDias.Enabled = False
                        Me.txtDes.Enabled = False
                        Call Inicializar_Banco()
                        Me.ErrorProv.SetError(Me.txtTip, "")
                        txtUuid.Enabled = True
                        Me.txtDoc.Focus()
                    Case "1"
                        ''Facturas pagadas por anticipado
                        If Mid(modVecCxc, 23, 1) = "1" Then
                            Me.chkAnt.Visible = True
                        Else
                            Me.chkAnt.Visible = False
                        End If

                        Call Tool_Tip2()
                        Me.txtDoc.Enabled = True
                        Me.cmbNum.Enabled = True
                        Me.txtImp.Enabled = True
                        Me.dtpFec.Enabled = True
                        If Val(modAno) = Val(Today.Year.ToString) Then
                            Me.dtpFec.Value = Today.Date.ToShortDateString
                            Me.dtpVen.Value = Today.Date.ToShortDateString
                        Else
                            Me.dtpFec.Value = New Date(modAno, 12, 31)
                            Me.dtpVen.Value = New Date(modAno, 12, 31)
                        End If
                        ' Payment layout: the bank field is enabled and filled with the default
                        ' bank in modBanco, and the UUID field is disabled.
                        Me.lblTipPol.Text = modPolAbo
                        Me.txtDias.Text = ""
                        Me.txtBan.Enabled = True
                        Me.txtBan.Text = modBanco
                        Me.txtImp.Enabled = False
                        Me.dtpFec.Enabled = False
                        Me.dtpVen.Enabled = False
                        Me.txtDias.Enabled = False
                        Me.txtDes.Enabled = False
                        ' When character 13 is "1", the payment is entered by amount and date,
                        ' with document and number locked and focus on the amount. Otherwise the
                        ' user picks the document.
                        If Mid(modVecCxc, 13, 1) = "1" Then
                            Me.txtDoc.Enabled = False
                            Me.cmbNum.Enabled = False
                            Me.txtImp.Enabled = True
                            Me.dtpFec.Enabled = True
                            Me.txtImp.Focus()
                        Else
                            Me.ErrorProv.SetError(Me.txtTip, "")
                            Me.txtDoc.Focus()
                        End If
                        txtUuid.Enabled = False
                End Select
                Me.ErrorProv.SetError(Me.txtTip, "")
            Else
                Beep()
                Me.ErrorProv.SetError(Me.txtTip, "El tipo de cargo o abono, no existe")
                Me.txtTip.Focus()
            End If
        End If
    End Sub
    Private Sub txtTip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTip.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtTip.Text) Then
                txtTip.Text = StrDup(3 - Len(txtTip.Text), "0") & txtTip.Text
            Else
                txtTip.Focus()
            End If
        End If
    End Sub
    Private Sub txtTip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTip.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtTip_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTip.KeyUp
        ' Up or Escape abandons the movement type and returns to customer entry with the form
        ' reset.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Call Inicializar_Campos()
            txtCli.Enabled = True
            txtCli.Focus()
        End If
    End Sub
    Private Sub txtTca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTca.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Text that does not convert gives an exchange rate of 1, and so does a rate of zero.
            ' The value is shown with four decimals, so "20.5" becomes "20.5000".
            Try
                decTca = txtTca.Text
            Catch ex As Exception
                decTca = 1
            End Try
            If decTca = 0 Then decTca = 1
            txtTca.Text = Format(decTca, "#,##0.0000")
            Me.txtDoc.Focus()
        End If
    End Sub
    Private Sub txtTca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTca.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtDoc.Text) = 0 Then
                Beep()
                Me.ErrorProv.SetError(Me.txtDoc, "Debe indicar un número de documento")
                txtDoc.Focus()
            Else
                ' The document number is padded to modintDigDoc characters: with modintDigDoc 6,
                ' "45" becomes "000045". The padded number is then used by Exhibe_InfoDoc to show
                ' the document's account status.
                txtDoc.Text = StrDup(modintDigDoc - Len(txtDoc.Text), "0") & txtDoc.Text
                ''Exhibe estado de cuenta del documento en la pantalla
                Call Exhibe_InfoDoc()
            End If
        End If
    End Sub
    Private Sub txtDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtDoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyUp
        ' Up or Escape clears and disables every document-step field, reopens the type field and
        ' turns saving off.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDoc.Text = ""
            txtImp.Text = ""
            dtpFec.Text = ""
            dtpVen.Text = ""
            txtDias.Text = ""
            txtDes.Text = ""
            txtDoc.Enabled = False
            cmbNum.Enabled = False
            txtImp.Enabled = False
            dtpFec.Enabled = False
            dtpVen.Enabled = False
            txtDias.Enabled = False
            txtDes.Enabled = False
            txtTip.Enabled = True
            txtTip.Focus()
            Call ActivarInactivar_Grabar(False)
        End If
    End Sub

#End Region

End Class
End Namespace
