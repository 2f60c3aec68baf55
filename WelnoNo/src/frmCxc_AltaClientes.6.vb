Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the save: validate, build the account and number values, run either an UPDATE or a
    ''' positional INSERT on OpeCli, log the activity, then push the customer to the RFC and
    ''' point-of-sale links. Each early Exit Sub leaves the form as it is so the user can correct
    ''' it; only a completed pass reaches the reset at the end.
    ''' </summary>
    Private Sub Proceso_grabar()

        ' Used only as the True label in the Select Case blocks, so "Case bolUpdate" reads as
        ' "Case True".
        Dim bolUpdate As Boolean = True
        ' Set only by the catch around the OpeCli write; it stops the link updates below when the
        ' main save failed.
        Dim bolErrGrabar As Boolean = False

        'VALIDA CAMPOS VACIOS
        If ValidaCampos() = False Then Exit Sub

        'ASIGNA VALOR RFC COMO CLAVE DE CLIENTE
        mCliRfc = Me.txtRfc.Text.Trim

        ' An unchecked chkRfc means the RFC must be checked: spaces inside it are removed first,
        ' and then Validar_Rfc may stop the save.
        If Me.chkRfc.Checked = False Then
            'ELIMINA ESPACIOS ENTRE LETRAS
            strRfc = Me.txtRfc.Text.Trim
            ' Elimina_Espacios works on the shared strRfc, so strRfc must be loaded before the
            ' call and read back after it.
            Elimina_Espacios()
            Me.txtRfc.Text = strRfc
            mCliRfc = Me.txtRfc.Text.Trim

            'SE VALIDA SI EL RFC ES VALIDO
            If Validar_Rfc() = False Then Exit Sub
        End If

        'ASIGNA VECTOR DE SELECCION
        Asignar_VecSel()

        'ASIGNA CUENTA CONTABLE 
        If staCnx = "1" Then 'LIGA A CONTABILIDAD
            ' The accounting checks run only when staCnx is "1"; a failure puts focus on the field
            ' at fault and stops the save before anything is written.
            If Me.ValidaCtaContab = False Then
                Me.txtCc1.Focus()
                Exit Sub
            End If

            'VALIDA CUENTA CONTABLE MOSTRADOR
            strCtaContabX = strCtaContab
            ' Keeps the first account's description; the account itself is kept in strCtaContabX
            ' just above, because ValidaCtaContabX uses the same strCtaContab/strDesc fields.
            strDescContab = strDesc
            If Me.ValidaCtaContabX = False Then
                Me.txtCc1x.Focus()
                Exit Sub
            End If

            ' Whatever strCtaContab and strDesc hold after ValidaCtaContabX becomes the second
            ' account (OpeCli_Ct2/Ct2Nom), and the saved first account is put back into
            ' strCtaContab for OpeCli_Cta.
            strCtaComp = strCtaContab
            strDescComp = strDesc
            strCtaContab = strCtaContabX
        Else
            ' Without the accounting link, all four account fields go to the table as empty
            ' strings.
            strCtaContab = ""
            strDescContab = ""
            strCtaComp = ""
            strDescComp = ""
        End If

        If staCnx = "1" Then 'LIGA A CONTABILIDAD
            strDescX = strDescContab
            ' Cuts the description to the 100-character table field, e.g. a 130-character name
            ' keeps its first 100 characters.
            If Len(strDescX) > 100 Then 'CAMPO TABLA DE DESCRIPCION
                strDescX = Mid(strDescX, 1, 100)
            End If
            strDescContab = strDescX

            strDescX = strDescComp
            If Len(strDescX) > 100 Then 'CAMPO TABLA DE DESCRIPCION
                strDescX = Mid(strDescX, 1, 100)
            End If
            strDescComp = strDescX
        End If

        'VALOR DE DIAS
        Try
            ' Text that doesn't convert, such as a blank field, stores 0; CInt rounds, so "12.6"
            ' becomes 13.
            intDias = CInt(Me.txtDias.Text)
        Catch ex As Exception
            intDias = 0
        End Try

        'VALOR DE CREDITO
        Try
            ' Credit and discount use the same fallback: text that isn't a number is stored as 0
            ' and does not stop the save.
            decCre = CDec(Me.txtCre.Text)
        Catch ex As Exception
            decCre = 0
        End Try

        'VALOR DE DESCUENTO
        Try
            decDsc = CDec(Me.txtDsc.Text)
        Catch ex As Exception
            decDsc = 0
        End Try

        ' strClave, taken from txtCli, is the WHERE key of the UPDATE and the first value of the
        ' INSERT.
        strClave = Me.txtCli.Text.Trim
        Try
            strCtaPag = Me.txtCtaPag.Text.Trim
        Catch ex As Exception
            strCtaPag = ""
        End Try

        ' The email flag and the zone flag below are stored as the strings "0"/"1", not as
        ' Booleans.
        If Me.chkEnvEma.Checked = False Then
            strEnvEma = "0"
        Else
            strEnvEma = "1"
        End If

        '**08/Oct/2014
        Select Case chkZonFro.Checked
            Case False
                strTipTer = "0"
            Case bolUpdate
                strTipTer = "1"
        End Select

        Try
            ' bolExisteRegistro comes from the earlier load of this key, so it decides between
            ' UPDATE and INSERT without a new lookup.
            If bolExisteRegistro Then
                strClientes = "UPDATE OpeCli SET " & _
                              "OpeCli_Rfc = " & PreparaStr(Me.txtRfc.Text.Trim) & " ," & _
                              "OpeCli_Nom = " & PreparaStr(Me.txtNom.Text.Trim) & " ," & _
                              "OpeCli_Dom = " & PreparaStr(Me.txtDom.Text.Trim) & " ," & _
                              "OpeCli_Col = " & PreparaStr(Me.txtCol.Text.Trim) & " ," & _
                              "OpeCli_Ciu = " & PreparaStr(Me.txtCiu.Text.Trim) & " ," & _
                              "OpeCli_Cp = " & PreparaStr(Me.txtCp.Text.Trim) & " ," & _
                              "OpeCli_Tel = " & PreparaStr(Me.txtTel.Text.Trim) & " ," & _
                              "OpeCli_Fax = " & PreparaStr(Me.txtFax.Text.Trim) & " ," & _
                              "OpeCli_Ema = " & PreparaStr(Me.txtEma.Text.Trim) & " ," & _
                              "OpeCli_Fol = " & PreparaStr(Me.txtFol.Text.Trim) & " ," & _
                              "OpeCli_Cur = " & PreparaStr(Me.txtCur.Text.Trim) & " ," & _
                              "OpeCli_Gpo = " & PreparaStr(Me.txtGpo.Text.Trim) & " ," & _
                              "OpeCli_Sel = " & PreparaStr(modVecSel) & " ," & _
                              "OpeCli_Tte = " & PreparaStr(strTipTer) & " ," & _
                              "OpeCli_Cta = " & PreparaStr(strCtaContab) & " ," & _
                              "OpeCli_CtaNom = " & PreparaStr(strDescContab) & " ," & _
                              "OpeCli_Ct2 = " & PreparaStr(strCtaComp) & " ," & _
                              "OpeCli_Ct2Nom = " & PreparaStr(strDescComp) & " ," & _
                              "OpeCli_TabPre = " & PreparaStr(Me.cmbPre.SelectedIndex) & " ," & _
                              "OpeCli_Dsc = " & PreparaStr(decDsc) & " ," & _
                              "OpeCli_Dia = " & PreparaStr(intDias) & " ," & _
                              "OpeCli_Cre = " & PreparaStr(decCre) & " ," & _
                              "OpeCli_Zon = " & PreparaStr(Me.txtZon.Text.Trim) & " ," & _
                              "OpeCli_NomCom = " & PreparaStr(Me.txtNomCom.Text.Trim) & " ," & _
                              "OpeCli_Num = " & PreparaStr(Me.txtNum.Text.Trim) & " ," & _
                              "OpeCli_Mun = " & PreparaStr(Me.txtMun.Text.Trim) & " ," & _
                              "OpeCli_CC = " & PreparaStr(Me.txtCC.Text.Trim) & " ," & _
                              "OpeCli_Fam = " & PreparaStr(Me.txtCorp.Text.Trim) & " ," & _
                              "OpeCli_RegFis = " & PreparaStr(Me.cmbRegFis.SelectedIndex) & " ," & _
                              "OpeCli_ForPag = " & PreparaStr(Me.cmbForPag.SelectedIndex) & " ," & _
                              "OpeCli_MetPag = " & PreparaStr(Me.cmbMetPag.SelectedIndex) & " ," & _
                              "OpeCli_CtaPag = " & PreparaStr(strCtaPag) & " ," & _
                              "OpeCli_BcoSat = " & PreparaStr(Me.txtCveSat.Text.Trim) & " ," & _
                              "OpeCli_CtaBanSat = " & PreparaStr(Me.txtCtaBan.Text.Trim) & " ," & _
                              "OpeCli_EnvEma = " & PreparaStr(strEnvEma) & " ," & _
                              "OpeCli_Age = " & PreparaStr(Me.txtAge.Text.Trim) & " ," & _
                              "OpeCli_UsoCfdi = " & PreparaStr(Me.cmbUsoCfdi.SelectedIndex) & " " & _
                              "WHERE OpeCli_Cve = " & PreparaStr(strClave)

                ' The SQL text also goes into strDatos, which Actualiza_datos receives through
                ' shared state; the adapter command is set from the same text.
                dapClientes.UpdateCommand = New SqlClient.SqlCommand(strClientes, cnnBDOpe)
                strDatos = strClientes
                Actualiza_datos()

                ' "M", "A" and "B" mark modify, add and delete in the security log written by
                ' Registra_seguridad.
                strTipo = "M" 'TIPO DE ACTIVIDAD

                'REGISTRA ACTIVIDAD DE SEGURIDAD AL ARCHIVO DE USUARIOS
                If chkRfc.Checked = True Then
                    ' "NoValRfc" in the log marks a customer saved with RFC validation turned off.
                    strActividad = "Modificación: Cliente: NoValRfc " & txtCli.Text & " " & _
                                    txtRfc.Text.Trim & " " & txtNom.Text.Trim
                Else
                    strActividad = "Modificación: Cliente: " & txtCli.Text & " " & _
                                    txtRfc.Text.Trim & " " & txtNom.Text.Trim
                End If
                Registra_seguridad()

                Beep()
            Else
                'PREPARA ALTAS AL CATALOGO
                strTipOpe = ""
                ' The INSERT has no column list, so values must follow OpeCli's column order
                ' exactly; strTipOpe fills the 16th column with an empty string, a column the
                ' UPDATE does not touch.
                strClientes = "INSERT INTO OpeCli VALUES (" & PreparaStr(strClave) & "," & _
                              PreparaStr(Me.txtRfc.Text.Trim) & "," & _
                              PreparaStr(Me.txtNom.Text.Trim) & "," & _
                              PreparaStr(Me.txtDom.Text.Trim) & "," & _
                              PreparaStr(Me.txtCol.Text.Trim) & "," & _
                              PreparaStr(Me.txtCiu.Text.Trim) & "," & _
                              PreparaStr(Me.txtCp.Text.Trim) & "," & _
                              PreparaStr(Me.txtTel.Text.Trim) & "," & _
                              PreparaStr(Me.txtFax.Text.Trim) & "," & _
                              PreparaStr(Me.txtEma.Text.Trim) & "," & _
                              PreparaStr(Me.txtFol.Text.Trim) & "," & _
                              PreparaStr(Me.txtCur.Text.Trim) & "," & _
                              PreparaStr(Me.txtGpo.Text.Trim) & "," & _
                              PreparaStr(modVecSel.Trim) & "," & _
                              PreparaStr(strTipTer) & "," & _
                              PreparaStr(strTipOpe) & "," & _
                              PreparaStr(strCtaContab) & "," & _
                              PreparaStr(strDescContab) & "," & _
                              PreparaStr(strCtaComp) & "," & _
                              PreparaStr(strDescComp) & "," & _
                              PreparaStr(Me.cmbPre.SelectedIndex) & "," & _
                              PreparaStr(decDsc) & "," & _
                              PreparaStr(intDias) & "," & _
                              PreparaStr(decCre) & "," & _
                              PreparaStr(Me.txtZon.Text.Trim) & "," & _
                              PreparaStr(Me.txtNomCom.Text.Trim) & "," & _
                              PreparaStr(Me.txtNum.Text.Trim) & "," & _
                              PreparaStr(Me.txtMun.Text.Trim) & "," & _
                              PreparaStr(Me.txtCC.Text.Trim) & "," & _
                              PreparaStr(Me.txtCorp.Text.Trim) & "," & _
                              PreparaStr(Me.cmbRegFis.SelectedIndex) & "," & _
                              PreparaStr(Me.cmbForPag.SelectedIndex) & "," & _
                              PreparaStr(Me.cmbMetPag.SelectedIndex) & "," & _
                              PreparaStr(strCtaPag) & "," & _
                              PreparaStr(Me.txtCveSat.Text.Trim) & "," & _
                              PreparaStr(Me.txtCtaBan.Text.Trim) & "," & _
                              PreparaStr(strEnvEma) & "," & _
                              PreparaStr(Me.txtAge.Text.Trim) & "," & _
                              PreparaStr(Me.cmbUsoCfdi.SelectedIndex) & ")"

                ' Same hand-off as the UPDATE: the adapter command and strDatos both carry the
                ' INSERT text before Actualiza_datos runs.
                dapClientes.InsertCommand = New SqlClient.SqlCommand(strClientes, cnnBDOpe)
                strDatos = strClientes
                Actualiza_datos()

                'ACTUALIZA EL CAMPO CHKRFC
                If Me.chkRfc.Checked = True Then
                    ' strChkRfc is set only on an insert with validation off; it is never reset to
                    ' "0" here.
                    strChkRfc = "1"
                End If

                strTipo = "A" 'TIPO DE ACTIVIDAD

                'REGISTRA ACTIVIDAD DE SEGURIDAD AL ARCHIVO DE USUARIOS
                If chkRfc.Checked = True Then
                    strActividad = "Alta: Cliente: NoValRfc " & txtCli.Text & " " & _
                                    txtRfc.Text.Trim & " " & txtNom.Text.Trim
                Else
                    strActividad = "Alta: Cliente: " & txtCli.Text & " " & _
                                    txtRfc.Text.Trim & " " & txtNom.Text.Trim
                End If
                Registra_seguridad()

                Beep()
            End If

        Catch ex As Exception
            ' The flag blocks the RFC and point-of-sale updates below, but the form is still reset
            ' at the end, so the typed values are lost.
            bolErrGrabar = True
            MessageBox.Show("Error al grabar cliente: " & Err.Number & " " & Err.Description, "Error", _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally disposes the adapter whether the write succeeded or failed.
            dapClientes.Dispose()
        End Try

        'ACTUALIZA TABLA OPERACIONAL DE CLIENTES
        strCve = Me.txtCli.Text
        ' Only a five-character key with no save error reaches the linked stores, e.g. "00123"
        ' passes and "123" does not.
        If Len(strCve) = 5 AndAlso Not bolErrGrabar Then 'REVISA QUE SEA UNA CLAVE VALIDA

            '****RFC***DESHABILITAR->mintCnxRfc = 1
            If mintCnxRfc = 1 Then

                ' Existe_CliRfcCredRango sets bolExiCliRfcCredRango, which picks add or modify in
                ' the credit-range table.
                Actualizar_Rfc()
                Existe_CliRfcCredRango()
                'SI EXISTE CLIENTE LO MODIFICA
                Select Case bolExiCliRfcCredRango
                    Case False
                        'DA DE ALTA EL NUEVO CLIENTE
                        Alta_ClienteRfcCredRango()
                    Case bolUpdate : Modificar_ClienteRfcCredRango()
                End Select
            End If

            '****PDV***DESHABILITAR->mintCnxPdv = 1
            If mintCnxPdv = 1 Then 'CONEXION CON PDV

                ' Leer_CliPdv is called again here so bolExiCliPdv shows the point-of-sale state
                ' at the moment of saving.
                Leer_CliPdv()
                'FECHA DE ACTUALIZACION
                strFechaG = Format(Now, "yyyyMMdd HH:mm:ss").ToString()

                'CONVIERTE A DECIMAL DECLIMCREMES
                Try
                    ' The monthly credit limit is read again from txtCre; text that doesn't
                    ' convert gives 0, as with decCre.
                    decLimCreMes = CDec(txtCre.Text)
                Catch ex As Exception
                    decLimCreMes = 0
                End Try

                'OBTIENE VALOR DE DIAS MODIFICA FORMATO
                Try
                    strDia = txtDias.Text.Trim
                    ' Zero-pads the days to three digits and writes them at positions 94–96 of
                    ' strVecCli, e.g. "30" becomes "030"; text longer than three characters gives
                    ' StrDup a negative count, which throws, so strDia falls back to "000" and
                    ' strVecCli keeps its old value.
                    strDia = StrDup((3 - Len(strDia)), "0") & strDia
                    Mid(strVecCli, 94, 3) = strDia
                Catch ex As Exception
                    strDia = "000"
                End Try

                'ASIGNA VALOR DE CLASIFICACION EN ESCALAS
                Try
                    strLin1 = txtLin1.Text.Trim
                Catch ex As Exception
                    strLin1 = ""
                End Try

                Try
                    strLin2 = txtLin2.Text.Trim
                Catch ex As Exception
                    strLin2 = ""
                End Try

                Try
                    strLin3 = txtLin3.Text.Trim
                Catch ex As Exception
                    strLin3 = ""
                End Try

                Try
                    strLin4 = txtLin4.Text.Trim
                Catch ex As Exception
                    strLin4 = ""
                End Try

                Try 'CLAVE DE TABLA DE IVA
                    ' A missing or non-numeric VAT table key is stored as table 0.
                    intTabIva = CInt(ctxtClaveIva.Text)
                Catch ex As Exception
                    intTabIva = 0
                End Try

                'OBTIENE NUEVO NIP 
                Try
                    strNip = txtNip.Text.Trim
                    ' Same padding for the NIP, to four digits at positions 97–100 of strVecCli,
                    ' e.g. "7" becomes "0007"; more than four characters leaves strVecCli
                    ' unchanged and strNip as "0000".
                    strNip = StrDup((4 - Len(strNip)), "0") & strNip
                    Mid(strVecCli, 97, 4) = strNip
                Catch ex As Exception
                    strNip = "0000"
                End Try

                'VALIDA ESTATUS DE CREDTIO
                Select Case chkHabCre.Checked
                    ' The credit-enabled check box becomes the string "0" or "1" for the
                    ' point-of-sale record.
                    Case False
                        strStaCre = "0"
                    Case bolUpdate
                        strStaCre = "1"
                End Select

                ' bolExiCliPdv, from Leer_CliPdv above, picks between adding and modifying the
                ' point-of-sale customer.
                Select Case bolExiCliPdv
                    Case False
                        'DA DE ALTA EL NUEVO CLIENTE
                        Alta_ClientePdv()
                    Case bolUpdate
                        Modificar_ClientePdv()
                End Select
            End If

        End If


        ' Clears the fields and disables the controls, leaving only the key box active; this runs
        ' even after validation passed but the write failed.
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtCli.Enabled = True
        txtCli.Focus()
    End Sub
    ''' <summary>
    ''' Drops any edits with the same reset the save and delete paths end with; nothing is written.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtCli.Enabled = True
        txtCli.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the current key from OpeCli after the user confirms; the linked RFC and
    ''' point-of-sale stores are not touched here.
    ''' </summary>
    Private Sub Proceso_borrar()

        ' Message 1 is shown by Exhibe_mensaje, which leaves the user's answer in Respuesta.
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = MsgBoxResult.Yes Then
            'LOGICA DE ELIMINADO
            Try
                'PREPARA EL RENGLON PARA SER ELIMINADO
                strClientes = "DELETE OpeCli " & _
                              "WHERE OpeCli_Cve = " & PreparaStr(Me.txtCli.Text)

                dapClientes.DeleteCommand = New SqlClient.SqlCommand(strClientes, cnnBDOpe)
                strDatos = strClientes
                Actualiza_datos()

                dapClientes.Dispose()

                strTipo = "B" 'TIPO DE ACTIVIDAD

                'REGISTRA ACTIVIDAD DE SEGURIDAD AL ARCHIVO DE USUARIOS
                If chkRfc.Checked = True Then
                    strActividad = "Baja: Cliente: NoValRfc " & txtCli.Text & " " & _
                                    txtRfc.Text.Trim & " " & txtNom.Text.Trim
                Else
                    strActividad = "Baja: Cliente: " & txtCli.Text & " " & _
                                    txtRfc.Text.Trim & " " & txtNom.Text.Trim
                End If
                Registra_seguridad()

                Beep()
            Catch ex As Exception
                ' On error the row may still exist; the form is reset either way.
                MessageBox.Show("Error al borrar cliente: " & Err.Number & " " & Err.Description, "Error", _
                  MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapClientes.Dispose()
            End Try
        End If
        ' Runs whether the user answered Yes or No, so cancelling the delete also clears the form.
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtCli.Enabled = True
        txtCli.Focus()
    End Sub
    ''' <summary>
    ''' Loads the customer for the key in txtCli: an existing one fills the controls from OpeCli and
    ''' the linked stores, and a new one is checked against the RFC store, may be reserved there,
    ''' and gets default payment settings.
    ''' </summary>
    Private Sub Proceso_claveCliente()

        Dim bolUpdate As Boolean = True

        'ACTIVA CONTROLES
        ActivarInactivar_controles(True)

        ' Leer_Cli sets bolExisteRegistro and the values read here (intRegFis, intMetPag,
        ' intForPag, intUsoCfdi, strCtaPag), and Proceso_grabar later relies on that flag.
        Leer_Cli()
        If bolExisteRegistro Then 'MUESTRA EL REGISTRO

            '10/Nov/2015
            'ASIGNA REGIMEN FISCAL
            Try
                ' An index outside the combo's items throws, so a stored code with no matching
                ' entry shows as item 0; saving would then write 0.
                cmbRegFis.SelectedIndex = intRegFis
            Catch ex As Exception
                cmbRegFis.SelectedIndex = 0
            End Try

            'ASIGNA METODO DE PAGO
            Try
                cmbMetPag.SelectedIndex = intMetPag
            Catch ex As Exception
                cmbMetPag.SelectedIndex = 0
            End Try

            'ASIGNA FORMA DE PAGO
            Try
                cmbForPag.SelectedIndex = intForPag
            Catch ex As Exception
                cmbForPag.SelectedIndex = 0
            End Try

            'ASIGNA CUENTA DE PAGO
            txtCtaPag.Text = strCtaPag

            Try
                cmbUsoCfdi.SelectedIndex = intUsoCfdi
            Catch ex As Exception
                cmbUsoCfdi.SelectedIndex = 0
            End Try
            '10/Nov/2015

            '**** RFC ****
            '1 = EXISTE CONEXION
            '0 = NO EXISTE CONEXION
            If mintCnxRfc = "1" Then

                ' Leer_CliRfc looks up by strCveX, so the key must be copied there first.
                strCveX = txtCli.Text
                Leer_CliRfc()

                If bolExiCliRfc Then
                    ctxtClaveIva.Text = intTabIva.ToString
                    Leer_CliRfcCredRango()
                End If
            End If

            '**** PDV ****
            '1 = EXISTE CONEXION
            '0 = NO EXISTE CONEXION
            If mintCnxPdv = "1" Then  'CONEXION CON TIENDA

                Leer_CliPdv()

                If bolExiCliPdv Then

                    'ASIGNA VALOR DE CLASIFICACION EN ESCALAS
                    txtLin1.Text = strLin1
                    txtLin2.Text = strLin2
                    txtLin3.Text = strLin3
                    txtLin4.Text = strLin4

                    'ASIGNA NIP
                    txtNip.Text = strNip

                    'VALIDA ESTATUS DE CREDITO
                    Select Case strStaCre
                        ' Any status other than "0" or "1" leaves the check box as it was.
                        Case "0"
                            chkHabCre.Checked = False
                        Case "1"
                            chkHabCre.Checked = True
                    End Select

                End If
            End If

        Else

            'BUSCA EL RENGLON CON LA CLAVE DE RFC OBTENEDO DEL CAMPO ORIGEN
            If mintCnxRfc = "1" Then
                strCveX = txtCli.Text
                'BUSCA LOS RENGLONES DEL RFC PARA VALIDAR QUE NO SE REPITA
                Leer_CliRfc()
                ' A key already in the RFC store blocks a new customer unless its name is
                ' "RESERVADO"; Leer_CliBdRfc handles it, and the early exit skips the grid,
                ' selectivity and focus steps below.
                If bolExiCliRfc = True AndAlso strNom <> "RESERVADO" Then
                    'SI RFC YA EXISTE EN LA TABLA RFC, NO PUEDE DAR DE ALTA EL CLIENTE EN
                    'EL CATALOGO DE CLIENTES
                    Leer_CliBdRfc()
                    Exit Sub
                End If
            End If

            ' bolExiCliRfc is refreshed only when the RFC link is on; otherwise the value left by
            ' an earlier read decides whether the key is reserved in the RFC store.
            If bolExiCliRfc = False Then
                Iniciar_VarRfc()
                strCve = txtCli.Text

                '2016-03-24
                'VALOR DE FACSEM 
                Select Case chkFacSem.Checked
                    Case False
                        ' The Mid statement replaces only the one character given by its length
                        ' argument, so just the first character of strGrupo becomes "0" or "1".
                        Mid(strGrupo, 1, 1) = "000"
                    Case bolUpdate
                        Mid(strGrupo, 1, 1) = "100"
                End Select
                ' Alta_CliRfc adds the key to the RFC store now, before the catalogue row is
                ' saved, so the key is taken even if the user cancels.
                Alta_CliRfc()
            End If

            'ASIGNA METODO DE PAGO
            Try
                ' A new customer takes the default payment method and form from Module1, falling
                ' back to item 0 when a default is out of range.
                cmbMetPag.SelectedIndex = Module1.mintMetPag
            Catch ex As Exception
                cmbMetPag.SelectedIndex = 0
            End Try

            'ASIGNA FORMA DE PAGO
            Try
                cmbForPag.SelectedIndex = Module1.mintForPag
            Catch ex As Exception
                cmbForPag.SelectedIndex = 0
            End Try

            'ASIGNA CUENTA DE PAGO
            txtCtaPag.Text = ""

            'ASIGNA ENVIA POR CORREO EC3
            chkEnvEma.Checked = True

            ' The default CFDI use has no fallback, so an out-of-range Module1.mintUsoCfdi raises
            ' an error at this point.
            cmbUsoCfdi.SelectedIndex = Module1.mintUsoCfdi

        End If

        ' Runs for both existing and new keys, before selectivity is enabled and focus moves to
        ' the RFC field.
        Exhibe_grid()

        'HABILITA SELECTIVIDAD
        Habilitar_Sel()
        txtRfc.Focus()
    End Sub
End Class
End Namespace
