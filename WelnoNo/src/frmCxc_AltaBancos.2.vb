' Captures and edits a bank record from the ChpBan table. On load, the form works out the program
' files folder and clears all fields, leaving only the bank key editable. Once a full key is
' typed, Proceso_claveBan enables the fields and Leer_Banco fills them from the database. The
' currency radios decide whether the complementary account frames and the dollars button can be
' used. The catalog menus fill four 4-character account segments from modClaveCnt. The methods
' share module-level state such as strCtaContab, strCtaContabX, strCtaComp, strMon, intDig and
' imgLogo, so the order of calls matters.
Namespace WelnoNo
Partial Public Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form

    ' Cuentas contables

    Private Sub frmCxc_AltaBancos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ******************************************************************
        'verificar si es una pc de 32 o 64 BITS
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        ' When the processor architecture is AMD64, the x86 program files folder is used;
        ' otherwise the regular one is used. strPF later prefixes every logo path built in
        ' cmbBan_SelectedIndexChanged and Leer_Banco.
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        ' ******************************************************************


        modClaveCnt = ""
        ' strBan is reused: Leer_Banco first stores the SQL text in it and later the logo file
        ' name.
        strBan = ""

        ' carga e inicializa variables
        Msg_Error()
        Proceso_CargarLogos()
        ' Fields are cleared before they are disabled, so until a full key is typed only the bank
        ' key box can be used.
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        strCtaContab = ""
        strCtaComp = ""

        ' The form is resized to mWidht by mHeight before CenterToScreen, so centering uses the
        ' final size.
        Dim Resolucion As New claseResizeForm
        Resolucion.ResizeForm(Me, mWidht, mHeight)

        Me.CenterToScreen()


        ' ************************************************** 
        Dim LogoSierra As New claseLogoSierra
        LogoSierra.clase_ExhibeLogo()

        ' logotipo del form
        Try
            ' The empty Catch lets a missing logo leave the designer image in place without
            ' stopping the load.
            Me.PicLogo.Image = LogoSierra.clase_picLogo1c
        Catch ex As Exception
        End Try

        ' icono del form
        Try
            Me.Icon = LogoSierra.clase_icon
        Catch ex As Exception
        End Try

        ' ************************************************** 


        Me.txtBan.Focus()
    End Sub

    Private Sub frmCxc_AltaBancos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Clears every capture field when the form closes.
        Call Inicializar_camposTxt()
        Me.txtBan.Focus()
    End Sub

    ' ***********************************************************************************
    ' Inicializa campos de captura
    '
    Private Sub Inicializar_camposTxt()
        ' Index 0 is the national entry; Leer_Banco maps "N" to 0 and "E" to 1, so the combo needs
        ' at least two items.
        Me.cmbNalExt.SelectedIndex = 0
        Me.txtBan.Text = ""
        Me.txtCveSat.Text = ""
        Me.lblCveSat.Text = ""
        Me.txtNom.Text = ""
        Me.txtSuc.Text = ""
        Me.txtCtaBan.Text = ""
        Me.txtFol.Text = ""
        Me.txtForChe.Text = ""
        Me.lblFolio.Text = ""
        Me.txtDig.Text = ""
        Me.nudMaxMov.Value = 0

        ' Limpia todos los controles
        Me.PicLogoBanco.Image = Nothing
        ' Clearing the selection raises cmbBan_SelectedIndexChanged. There the path ends in "\"
        ' with no file name, so FromFile fails, imgLogo becomes Nothing, and the previous logo is
        ' disposed because PicLogoBanco was emptied just above.
        Me.cmbBan.SelectedItem = Nothing
        Me.cmbBan.Text = ""
        ' Checking rad1 raises the radio handlers, which call Cta_comp: strMon becomes "0" and the
        ' complementary frames are disabled.
        Me.rad1.Checked = True
        Me.rad2.Checked = False

        Me.txtCc1.Text = ""
        Me.txtCc2.Text = ""
        Me.txtCc3.Text = ""
        Me.txtCc4.Text = ""
        Me.txtCc1x.Text = ""
        Me.txtcc2x.Text = ""
        Me.txtcc3x.Text = ""
        Me.txtcc4x.Text = ""

        Me.lblMayor.Text = ""
        Me.lblSub1.Text = ""
        Me.lblSub2.Text = ""
        Me.lblSub3.Text = ""
        Me.lblMayorx.Text = ""
        Me.lblSub1x.Text = ""
        Me.lblSub2x.Text = ""
        Me.lblSub3x.Text = ""

        ' An empty message removes any error icon shown beside the name box.
        ErrorProv.SetError(Me.txtNom, "")
    End Sub
    ' Descripcion: Prepara entrada de datos al obtener la clave del banco
    Private Sub Proceso_claveBan()
        ' Fields are enabled before reading. Cta_comp then runs after Leer_Banco so that a
        ' national bank disables the complementary frames again, which the enable step had opened.
        ActivarInactivar_campos(True)
        Leer_Banco()
        Cta_comp()
        Me.txtCveSat.Focus()
    End Sub
    ' Descripcion: Activa o desactiva campos para su utilización
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)

        Me.txtNom.Enabled = bolValor
        Me.cmbNalExt.Enabled = bolValor
        Me.txtCveSat.Enabled = bolValor
        Me.txtSuc.Enabled = bolValor
        Me.txtCtaBan.Enabled = bolValor
        Me.txtFol.Enabled = bolValor
        Me.txtForChe.Enabled = bolValor
        Me.txtDig.Enabled = bolValor
        Me.cmbBan.Enabled = bolValor
        Me.nudMaxMov.Enabled = bolValor
        ' Disabling the frames disables every control inside them together.
        Me.fraMon.Enabled = bolValor
        Me.fraCta.Enabled = bolValor
        Me.fraCta2.Enabled = bolValor
        Me.fraCom.Enabled = bolValor
        Me.fraCom2.Enabled = bolValor

        ' The dollars button follows bolValor here, but Leer_Banco and rad2_CheckedChanged then
        ' restrict it to foreign currency.
        Me.GuardarToolStripButton.Enabled = bolValor
        Me.NuevoToolStripButton.Enabled = bolValor
        Me.BorrarToolStripButton.Enabled = bolValor
        Me.CtaCntToolStripButton.Enabled = bolValor
        ComDlsToolStripButton.Enabled = bolValor
        Me.LogoToolStripButton.Enabled = bolValor

    End Sub

    ' ***********************************************************************************
    ' Verifica al cambiar una tecla que no sea ENTER o arriba para recorrer el campo
	
    Private Sub txtBan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBan.TextChanged

        ' The load fires only when the typed key reaches MaxLength. The key box is then locked so
        ' the loaded record cannot drift from its key.
        If Len(txtBan.Text) = txtBan.MaxLength Then
            Proceso_claveBan()

            Me.txtBan.Enabled = False
            Me.txtCveSat.Focus()
        End If
    End Sub

	Private Sub txtBan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBan.KeyDown
		If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If (Len(txtBan.Text) <> 0) Then
                ' Enter or Down left-pads the key to two characters, so "5" becomes "05". The new
                ' text raises TextChanged, which loads the bank when MaxLength is 2. A
                ' two-character key gets StrDup(0), an empty pad, and is unchanged.
                txtBan.Text = StrDup(2 - Len(txtBan.Text), "0") & txtBan.Text
            Else
                txtBan.Focus()
            End If
		End If
	End Sub

	Private Sub txtBan_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBan.KeyPress
		' Enter, Tab and Escape are swallowed. Digits and other control characters such as
		' Backspace pass through. Every other key is rejected by setting Handled.
		If e.KeyChar = vbCr Or e.KeyChar = vbTab Or e.KeyChar = ChrW(27) Then
			e.Handled = True
		ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
			GoTo salir
        Else
            e.Handled = True
        End If
salir:
    End Sub

	''' <summary>
	''' A change inside the radio group raises both handlers, so Cta_comp runs for each switch.
	''' </summary>
	Private Sub rad1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad1.CheckedChanged
		Call Cta_comp()
	End Sub

	Private Sub rad2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad2.CheckedChanged
		Call Cta_comp()
        ' The dollars button is usable only while foreign currency is selected.
        If Me.rad2.Checked = True Then
            Me.ComDlsToolStripButton.Enabled = True
        Else
            Me.ComDlsToolStripButton.Enabled = False
        End If
	End Sub

	Private Sub cmbBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBan.SelectedIndexChanged
        ' The previous image is kept so it can be released after the swap. It is not disposed if
        ' it is still shown, as happens when loading the new file fails.
        Dim imgAnterior As Image = imgLogo
		Try
            ' The path joins strPF, modPathDirZalvirio, modPathDirLog, a backslash and the
            ' selected item, which is the logo file name.
            imgLogo = Image.FromFile(strPF & modPathDirZalvirio & modPathDirLog & "\" & cmbBan.SelectedItem)
            Me.PicLogoBanco.Image = imgLogo
        Catch ex As Exception
            imgLogo = Nothing
		End Try
        If imgAnterior IsNot Nothing AndAlso imgAnterior IsNot Me.PicLogoBanco.Image Then
            imgAnterior.Dispose()
        End If
	End Sub

	Private Sub txtFol_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.LostFocus
        ' A blank or zero digit count falls back to intFolio, so the label then shows the whole
        ' padded folio.
        intDig = Val(txtDig.Text)
        If intDig = 0 Then
            intDig = intFolio
        End If
        If txtFol.Text = "" Then
            Exit Sub
        End If
        ' The folio is left-padded with zeros to intFolio characters. If intFolio were 6, "123"
        ' would become "000123", and with intDig 2 lblFolio would show "23".
        txtFol.Text = StrDup(intFolio - (Len(txtFol.Text.Trim)), "0") & txtFol.Text.Trim
        ' Obtiene las ultimas dos cifras de folio
        lblFolio.Text = Microsoft.VisualBasic.Right(txtFol.Text.Trim, intDig)
	End Sub

	Private Sub txtDig_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDig.LostFocus
        intDig = Val(txtDig.Text)
        If intDig = 0 Then
            intDig = intFolio
        End If
        If txtDig.Text = "" Then
            Exit Sub
        End If
        ' The digit count is padded to two characters ("3" becomes "03"), then lblFolio is
        ' recomputed from the rightmost intDig characters of the folio.
        txtDig.Text = StrDup(2 - (Len(txtDig.Text.Trim)), "0") & txtDig.Text.Trim
        ' Obtiene las ultimas dos cifras de folio
        lblFolio.Text = Microsoft.VisualBasic.Right(txtFol.Text.Trim, intDig)
	End Sub

    Private Sub txtForChe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForChe.TextChanged
        ' Validation runs only once the field is full. On success focus moves to the logo combo;
        ' on failure it stays for correction.
        If Len(txtForChe.Text) = txtForChe.MaxLength Then
            If Valida_FormatoCheque() = True Then
                Me.cmbBan.Focus()
            Else
                Me.txtForChe.Focus()
            End If
        End If
    End Sub

	Private Sub txtForChe_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtForChe.KeyUp
		' Up or Escape steps back to the digits field.
		If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDig.Focus()
        End If
	End Sub

	Private Sub txtForChe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtForChe.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If (Len(txtForChe.Text) <> 0) Then
                ' The check format is left-padded to three characters, so "7" becomes "007". An
                ' empty field sends focus back to the bank key.
                txtForChe.Text = StrDup(3 - Len(txtForChe.Text), "0") & txtForChe.Text
            Else
                txtBan.Focus()
            End If
        End If

	End Sub

	Private Sub txtForChe_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtForChe.KeyPress
		If e.KeyChar = vbCr Or e.KeyChar = vbTab Or e.KeyChar = ChrW(27) Then
			e.Handled = True
		ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
			GoTo salir
        Else
            e.Handled = True
        End If
salir:
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' The search dialog is modal and returns its choice through modClaveBan. Writing it into
        ' txtBan raises TextChanged, which loads the bank when the key is full length.
        Dim frmConLis As New frmCxc_ConsultarBancos
        frmConLis.ShowDialog()
        If modClaveBan = "" Then
            Me.txtBan.Focus()
        Else
            Me.txtBan.Text = modClaveBan
            Me.txtCveSat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The account is stored as 4-character segments joined by one separator. A trimmed length of
    ''' 4, 9, 14 or 19 gives 1 to 4 segments, read from positions 1, 6, 11 and 16. For example,
    ''' "1101-0001-0002" has length 14 and fills three boxes. Any other length leaves all four boxes
    ''' blank.
    ''' </summary>
    Private Sub Exhibe_CtaContab()
        ' formatea y exhibe la cuenta contable
        strCtaContabX = strCtaContab.Trim
        Me.txtCc1.Text = ""
        Me.txtCc2.Text = ""
        Me.txtCc3.Text = ""
        Me.txtCc4.Text = ""

        Inicializa_MensajeCuenta()

        Select Case Len(strCtaContabX)
            Case 4
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
                Me.txtCc2.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
                Me.txtCc2.Text = Mid(strCtaContabX, 6, 4)
                Me.txtCc3.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
                Me.txtCc2.Text = Mid(strCtaContabX, 6, 4)
                Me.txtCc3.Text = Mid(strCtaContabX, 11, 4)
                Me.txtCc4.Text = Mid(strCtaContabX, 16, 4)
        End Select
        ' The trimmed value is written back so later length checks see the same string.
        strCtaContab = strCtaContabX
    End Sub
    ''' <summary>
    ''' Mirrors Exhibe_CtaContab for the complementary account. It uses the same strCtaContabX
    ''' scratch variable, so the two must not be interleaved.
    ''' </summary>
    Private Sub Exhibe_CtaComp()
        ' formatea y exhibe la cuenta contable
        strCtaContabX = strCtaComp.Trim
        Me.txtCc1x.Text = ""
        Me.txtcc2x.Text = ""
        Me.txtcc3x.Text = ""
        Me.txtcc4x.Text = ""

        Inicializa_MensajeCuentax()

        Select Case Len(strCtaContabX)
            Case 4
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                Me.txtcc2x.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                Me.txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                Me.txtcc3x.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                Me.txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                Me.txtcc3x.Text = Mid(strCtaContabX, 11, 4)
                Me.txtcc4x.Text = Mid(strCtaContabX, 16, 4)
        End Select
        strCtaComp = strCtaContabX
    End Sub

    ''' <summary>
    ''' The catalog dialog returns the chosen account in modClaveCnt. Mid returns "" past the end of
    ''' the string, so shorter accounts leave the later boxes blank.
    ''' </summary>
    Private Sub mniConCatCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatCta.Click
        Try
            Dim frmCat As New frmCxc_CatCtaDesMay()
            frmCat.ShowDialog()
            If modClaveCnt = "" Then
                Me.txtCc1.Focus()
                Exit Sub
            Else
                Me.txtCc1.Text = Mid(modClaveCnt, 1, 4)
                Me.txtCc2.Text = Mid(modClaveCnt, 6, 4)
                Me.txtCc3.Text = Mid(modClaveCnt, 11, 4)
                Me.txtCc4.Text = Mid(modClaveCnt, 16, 4)
                Inicializa_MensajeCuenta()
                ' The account is passed to Verifica_Cc through strCtaContabX and read back
                ' afterwards. The length of what comes back selects which Exhibe_ helpers run.
                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Verifica_Cc()
                strCtaContab = strCtaContabX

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
                End Select
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as mniConCatCta_Click, but it fills the x boxes and calls the x variants of the
    ''' check and display helpers.
    ''' </summary>
    Private Sub mniConCatComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatComp.Click
        Try
            Dim frmCat As New frmCxc_CatCtaDesMay()
            frmCat.ShowDialog()
            If modClaveCnt = "" Then
                Me.txtCc1.Focus()
                Exit Sub
            Else
                Me.txtCc1x.Text = Mid(modClaveCnt, 1, 4)
                Me.txtcc2x.Text = Mid(modClaveCnt, 6, 4)
                Me.txtcc3x.Text = Mid(modClaveCnt, 11, 4)
                Me.txtcc4x.Text = Mid(modClaveCnt, 16, 4)
                Inicializa_MensajeCuentax()
                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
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
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' strMon is "0" for national currency and "1" for foreign. Only foreign currency enables the
    ''' complementary account frames.
    ''' </summary>
    Private Sub Cta_comp()
        ' habilita cuenta contables complementaria en caso de tener moneda extranjera
        If Me.rad1.Checked = True Then
            strMon = "0"
        Else
            strMon = "1"
        End If
        If Me.rad1.Checked = True Then
            Me.fraCom.Enabled = False
            Me.fraCom2.Enabled = False
        Else
            Me.fraCom.Enabled = True
            Me.fraCom2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the row whose ChpBan_Num equals the key. Columns are read by position: 1 name, 2
    ''' branch, 3 bank account, 4 account, 5 folio, 6 currency, 7 complementary account, 8 digits, 9
    ''' logo file, 10 check format, 11 maximum movements, 12 SAT key, 13 national or foreign. Each
    ''' column has its own Try, so a null or wrongly typed value falls back to a default instead of
    ''' ending the load.
    ''' </summary>
    Private Sub Leer_Banco()
        '*************************************************************
        '*** Carga banco a la pantalla
        '*************************************************************
        Try
            ' inicializa y abre la conexion
            bolExisteBan = False
            ' The connection is disposed in Finally, so its connection string is set again on
            ' every call.
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            'Seleccionar todo 
            strBan = "SELECT * FROM ChpBan WHERE ChpBan_Num = @ChpBan_Num"
            cmdBan = New SqlClient.SqlCommand(strBan, cnnBDCnt)
            cmdBan.Parameters.AddWithValue("@ChpBan_Num", Me.txtBan.Text)
            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDCnt)
            dapBan.SelectCommand.Parameters.AddWithValue("@ChpBan_Num", Me.txtBan.Text)
            darBan = cmdBan.ExecuteReader

            If darBan.HasRows Then
                If darBan.Read Then
                    Try
                        Me.txtNom.Text = darBan.GetString(1).Trim()
                    Catch ex As Exception
                        Me.txtNom.Text = ""
                    End Try
                    Try
                        Me.txtSuc.Text = darBan.GetString(2).Trim()
                    Catch ex As Exception
                        Me.txtSuc.Text = ""
                    End Try

                    Try
                        Me.txtCtaBan.Text = darBan.GetString(3).Trim()
                    Catch ex As Exception
                        Me.txtCtaBan.Text = ""
                    End Try
                    Try
                        ' A value outside the NumericUpDown range raises an exception, and the
                        ' handler falls back to 0.
                        Me.nudMaxMov.Value = darBan.GetInt32(11)
                    Catch ex As Exception
                        Me.nudMaxMov.Value = 0
                    End Try

                    Try
                        Me.txtForChe.Text = darBan.GetString(10).Trim()
                        modForCheque = Me.txtForChe.Text
                    Catch ex As Exception
                        Me.txtForChe.Text = "000"
                    End Try


                    Try
                        ' The digit count is read before the folio because the folio label depends
                        ' on intDig. If the column is null, the count falls back to intFolio.
                        Me.txtDig.Text = (darBan.GetInt32(8)).ToString
                        intDig = Val(txtDig.Text)
                        If intDig = 0 Then
                            intDig = intFolio
                        End If
                        txtDig.Text = StrDup(2 - (Len(txtDig.Text.Trim)), "0") + txtDig.Text.Trim
                    Catch ex As Exception
                        Me.txtDig.Text = intFolio.ToString
                        intDig = intFolio
                    End Try

                    Try
                        Me.txtFol.Text = (darBan.GetInt32(5)).ToString
                        ' Same padding as txtFol_LostFocus: the folio is padded to intFolio
                        ' characters and the label keeps its rightmost intDig characters.
                        txtFol.Text = StrDup(intFolio - (Len(txtFol.Text.Trim)), "0") + txtFol.Text.Trim
                        ' Obtiene las ultimas dos cifras de folio
                        lblFolio.Text = Microsoft.VisualBasic.Right(txtFol.Text.Trim, intDig)
                    Catch ex As Exception
                        Me.txtFol.Text = "0"
                    End Try

                    Try
                        strMon = darBan.GetString(6).Trim()
                    Catch ex As Exception
                        strMon = "0"
                    End Try

                    'Moneda Extranjera ?
                    If strMon = "0" Then
                        Me.rad1.Checked = True
                        Me.rad2.Checked = False
                    Else
                        Me.rad1.Checked = False
                        Me.rad2.Checked = True
                    End If
                    If Me.rad2.Checked = True Then
                        Me.ComDlsToolStripButton.Enabled = True
                    Else
                        Me.ComDlsToolStripButton.Enabled = False
                    End If

                    Try
                        strCtaContab = darBan.GetString(4).Trim()
                    Catch ex As Exception
                        strCtaContab = ""
                    End Try
                    Call Exhibe_CtaContab()

                    ' The complementary account is loaded only for foreign currency. For national
                    ' banks it is cleared so stale values from a previous bank do not remain.
                    If Me.rad2.Checked = True Then
                        Try
                            strCtaComp = darBan.GetString(7).Trim()
                            Call Exhibe_CtaComp()
                        Catch ex As Exception
                            strCtaComp = ""
                        End Try
                    Else
                        strCtaComp = ""
                    End If

                    ' The flag is set only after the row was read and displayed.
                    bolExisteBan = True

                End If 'If darBan.Read

                ' Carga el logo del banco en el combobox
                Dim imgAnterior As Image = Nothing
                Try
                    ' Reading the logo name outside the Read block still uses the current row. Any
                    ' failure is caught and only clears imgLogo.
                    strBan = darBan.GetString(9).Trim()
                    ' Selecting the item also raises cmbBan_SelectedIndexChanged, which loads the
                    ' same logo file. That copy is released below once this one replaces it.
                    Me.cmbBan.SelectedItem = strBan
                    imgAnterior = imgLogo
                    imgLogo = Image.FromFile(strPF & modPathDirZalvirio & modPathDirLog & "\" & cmbBan.SelectedItem)
                    Me.PicLogoBanco.Image = imgLogo

                Catch ex As Exception
                    imgLogo = Nothing
                End Try
                ' The replaced image is released unless it is still the one being displayed.
                If imgAnterior IsNot Nothing AndAlso imgAnterior IsNot Me.PicLogoBanco.Image Then
                    imgAnterior.Dispose()
                End If

                ' Lee datos del SAT
                Try
                    ' A null SAT key becomes an empty string.
                    strCveSatBan = (darBan.GetString(12)).Trim
                Catch ex As Exception
                    strCveSatBan = ""
                End Try
                Me.txtCveSat.Text = strCveSatBan

                ' Lee nacional extranjero
                Try
                    strNalExt = (darBan.GetString(13)).Trim
                Catch ex As Exception
                    strNalExt = "N"
                End Try

                ' exhibe nacional extranjero
                Select Case strNalExt
                    Case "N"
                        Me.cmbNalExt.SelectedIndex = 0
                    Case "E"
                        Me.cmbNalExt.SelectedIndex = 1
                End Select

            End If

        Catch ex As Exception
            ' Any failure in opening or querying is reported only as a message box, and the fields
            ' keep whatever had been filled so far.
            MessageBox.Show(ex.Message.ToString)
        Finally

            ' The command, adapter, reader and connection are all released on every path, so each
            ' Leer_Banco call starts a fresh connection.
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()


        End Try
    End Sub


End Class
End Namespace
