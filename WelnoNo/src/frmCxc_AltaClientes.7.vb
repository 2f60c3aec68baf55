' Loads one client row from OpeCli into the form's controls and fields, runs SQL statements
' prepared in strDatos against one of three connections, and turns the form's editing controls on
' or off as a group. Leer_Cli and the update routines all reuse the cnnBDOpe object: each sets its
' connection string, opens it and closes and disposes it in Finally. Actualiza_datosOpe2 is the
' exception, since it uses cnnBDCli without opening or closing it. Leer_Cli leaves its results in
' shared fields such as bolExisteRegistro, strCtaContab and intRegFis for other code of the form.
Imports System.Data.SqlClient
Imports System.Management
Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the key from txtCli and copies the matching row's columns, by ordinal position, into
    ''' text boxes, labels, check boxes and fields. bolExisteRegistro ends True only when a row was
    ''' read and every step of the mapping ran.
    ''' </summary>
    Private Sub Leer_Cli()

        ' Trimmed so that spaces typed around the key don't stop the match.
        strClave = txtCli.Text.Trim

        Try
            ' Cleared first, so a missing client or an error leaves it False.
            bolExisteRegistro = False

            ' The connection is disposed in Finally, so the string is assigned again before each
            ' Open.
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strClientes = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @OpeCli_Cve"

            cmdClientes = New SqlClient.SqlCommand(strClientes, cnnBDOpe)
            cmdClientes.Parameters.AddWithValue("@OpeCli_Cve", strClave)
            dapClientes.SelectCommand = New SqlClient.SqlCommand(strClientes, cnnBDOpe)
            dapClientes.SelectCommand.Parameters.AddWithValue("@OpeCli_Cve", strClave)
            ' The query selects *, so every ordinal read below depends on the column order of
            ' OpeCli.
            darClientes = cmdClientes.ExecuteReader
            If darClientes.HasRows = True Then
                If darClientes.Read = True Then
                    ' Each column has its own Try. A NULL or a type mismatch (GetString throws on
                    ' DBNull) blanks only that control, and the rest of the row still loads.
                    Try
                        txtRfc.Text = darClientes.GetString(1).Trim
                    Catch ex As Exception
                        txtRfc.Text = ""
                    End Try
                    Try
                        txtNom.Text = darClientes.GetString(2).Trim
                    Catch ex As Exception
                        txtNom.Text = ""
                    End Try
                    Try
                        txtDom.Text = darClientes.GetString(3).Trim
                    Catch ex As Exception
                        txtDom.Text = ""
                    End Try
                    Try
                        txtCol.Text = darClientes.GetString(4).Trim
                    Catch ex As Exception
                        txtCol.Text = ""
                    End Try
                    Try
                        txtCiu.Text = darClientes.GetString(5).Trim
                    Catch ex As Exception
                        txtCiu.Text = ""
                    End Try
                    ' Called after txtCiu is filled. The next line joins the label and strEdo: a
                    ' label "Centro" and strEdo "XY" give "Centro, XY".
                    Call Leer_Ciudad()
                    lblCiu.Text = lblCiu.Text.Trim & ", " & strEdo
                    Try
                        txtCp.Text = darClientes.GetString(6).Trim
                    Catch ex As Exception
                        txtCp.Text = ""
                    End Try
                    Try
                        txtTel.Text = darClientes.GetString(7).Trim
                    Catch ex As Exception
                        txtTel.Text = ""
                    End Try
                    Try
                        txtFax.Text = darClientes.GetString(8).Trim
                    Catch ex As Exception
                        txtFax.Text = ""
                    End Try
                    Try
                        txtEma.Text = darClientes.GetString(9).Trim
                    Catch ex As Exception
                        txtEma.Text = ""
                    End Try
                    Try
                        ' Column 28 is read out of order, between columns 9 and 10.
                        txtCC.Text = darClientes.GetString(28).Trim
                    Catch ex As Exception
                        txtCC.Text = ""
                    End Try
                    Try
                        txtFol.Text = darClientes.GetString(10).Trim
                    Catch ex As Exception
                        txtFol.Text = ""
                    End Try
                    Try
                        txtCur.Text = darClientes.GetString(11).Trim
                    Catch ex As Exception
                        txtCur.Text = ""
                    End Try
                    Try
                        txtGpo.Text = darClientes.GetString(12).Trim
                        ' strCveGpo is set just before Leer_Gpo and strNomGpo is read just after
                        ' it. The same pair is reused for txtCorp with column 29.
                        strCveGpo = txtGpo.Text
                        Call Leer_Gpo()
                        lblGpo.Text = strNomGpo
                    Catch ex As Exception
                        txtGpo.Text = ""
                        lblGpo.Text = ""
                    End Try
                    Try
                        ' The Catch is empty, so if this read fails, modVecSel and the displayed
                        ' selection keep whatever they held before.
                        modVecSel = darClientes.GetString(13).Trim
                        Call Exhibir_VecSel()
                    Catch ex As Exception
                    End Try
                    Try
                        ' Only the first character of column 14 is kept. "1" checks chkZonFro, and
                        ' anything else, including an empty value, unchecks it.
                        strTipTer = Mid(darClientes.GetString(14).Trim, 1, 1)
                    Catch ex As Exception
                        strTipTer = ""
                    End Try
                    If strTipTer = "1" Then
                        chkZonFro.Checked = True
                    Else
                        chkZonFro.Checked = False
                    End If
                    Try
                        ' Exhibe_CtaContab runs even when the account is empty.
                        strCtaContab = darClientes.GetString(16).Trim
                    Catch ex As Exception
                        strCtaContab = ""
                    End Try
                    Call Exhibe_CtaContab()

                    Try
                        strDescContab = darClientes.GetString(17).Trim
                    Catch ex As Exception
                        strDescContab = ""
                    End Try
                    ' The account from column 16 is saved here and restored after Exhibe_CtaComp,
                    ' so strCtaContab holds that value afterwards even if the calls in between
                    ' change it.
                    strCtaContabY = strCtaContab
                    Try
                        strCtaComp = darClientes.GetString(18).Trim
                    Catch ex As Exception
                        strCtaComp = ""
                    End Try
                    Call Exhibe_CtaComp()
                    Try
                        strDescComp = darClientes.GetString(19).Trim
                    Catch ex As Exception
                        strDescComp = ""
                    End Try

                    strCtaContab = strCtaContabY
                    ' The accounts are split into four 4-character groups starting at positions 1,
                    ' 6, 11 and 16, which skips the separators at 5, 10 and 15. For example,
                    ' "1101-0001-0002-0003" gives 1101, 0001, 0002 and 0003. Mid returns a shorter
                    ' or empty string for short input.
                    If staCnx = "1" Then
                        Try
                            strCtaContabX = strCtaContab
                            txtCc1.Text = Mid(strCtaContabX, 1, 4)
                            txtCc2.Text = Mid(strCtaContabX, 6, 4)
                            txtCc3.Text = Mid(strCtaContabX, 11, 4)
                            txtCc4.Text = Mid(strCtaContabX, 16, 4)
                        Catch ex As Exception
                        End Try

                        Try
                            strCtaContabX = strCtaComp
                            txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                            txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                            txtcc3x.Text = Mid(strCtaContabX, 11, 4)
                            txtcc4x.Text = Mid(strCtaContabX, 16, 4)
                        Catch ex As Exception
                        End Try
                    End If

                    Try
                        ' Column 20 holds text. Val parses its leading number, so "2" gives index
                        ' 2 and text without digits gives 0. An index past the combo's items
                        ' throws, and the Catch falls back to 0.
                        cmbPre.SelectedIndex = CInt(Val(darClientes.GetString(20).Trim))
                    Catch ex As Exception
                        cmbPre.SelectedIndex = 0
                    End Try
                    Try
                        ' Four decimals are shown. A read failure gives "0.0000".
                        txtDsc.Text = Format(darClientes.GetDecimal(21), "##0.0000").ToString
                    Catch ex As Exception
                        txtDsc.Text = Format(0, "#0.0000").ToString
                    End Try
                    Try
                        txtDias.Text = Format(darClientes.GetInt32(22), "##0").ToString
                    Catch ex As Exception
                        txtDias.Text = Format(0, "##0").ToString
                    End Try
                    Try
                        ' Thousands separators are shown, so 12345.5 becomes "12,345.50".
                        txtCre.Text = Format(darClientes.GetDecimal(23), "#,##0.00").ToString
                    Catch ex As Exception
                        txtCre.Text = Format(0, "#0.00").ToString
                    End Try
                    Try
                        ' If this read fails, txtZon keeps its previous text and Leer_Zon is not
                        ' called.
                        txtZon.Text = darClientes.GetString(24).Trim
                        Call Leer_Zon()
                    Catch ex As Exception
                    End Try
                    Try
                        txtNomCom.Text = darClientes.GetString(25).Trim
                    Catch ex As Exception
                        txtNomCom.Text = ""
                    End Try
                    Try
                        txtNum.Text = darClientes.GetString(26).Trim
                    Catch ex As Exception
                        txtNum.Text = ""
                    End Try
                    Try
                        txtMun.Text = darClientes.GetString(27).Trim
                    Catch ex As Exception
                        txtMun.Text = ""
                    End Try

                    Try
                        txtCorp.Text = darClientes.GetString(29).Trim
                        strCveGpo = txtCorp.Text
                        Call Leer_Gpo()
                        lblCorp.Text = strNomGpo
                    Catch ex As Exception
                        txtCorp.Text = ""
                        lblCorp.Text = ""
                    End Try

                    Try
                        ' These integers and strCtaPag are stored in fields. This method does not
                        ' set cmbRegFis, cmbForPag, cmbMetPag or cmbUsoCfdi from them, and each
                        ' defaults to 0 or "" when unreadable.
                        intRegFis = darClientes.GetInt32(30)
                    Catch ex As Exception
                        intRegFis = 0
                    End Try
                    Try
                        intForPag = darClientes.GetInt32(31)
                    Catch ex As Exception
                        intForPag = 0
                    End Try
                    Try
                        intMetPag = darClientes.GetInt32(32)
                    Catch ex As Exception
                        intMetPag = 0
                    End Try
                    Try
                        strCtaPag = darClientes.GetString(33).Trim
                    Catch ex As Exception
                        strCtaPag = ""
                    End Try
                    Try
                        txtCveSat.Text = darClientes.GetString(34).Trim
                    Catch ex As Exception
                        txtCveSat.Text = ""
                    End Try
                    Try
                        txtCtaBan.Text = darClientes.GetString(35).Trim
                    Catch ex As Exception
                        txtCtaBan.Text = ""
                    End Try
                    ' Copied after the fallback, so mCtaBcoEmi is "" when column 35 could not be
                    ' read.
                    mCtaBcoEmi = txtCtaBan.Text
                    Try
                        strEnvEma = darClientes.GetString(36).Trim
                    Catch ex As Exception
                        strEnvEma = "0"
                    End Try
                    ' Any stored value other than "0", including an empty string, checks
                    ' chkEnvEma. A failed read defaults to "0", which leaves it unchecked.
                    If strEnvEma = "0" Then
                        chkEnvEma.Checked = False
                    Else
                        chkEnvEma.Checked = True
                    End If

                    Try
                        txtAge.Text = darClientes.GetString(37).Trim
                    Catch ex As Exception
                        txtAge.Text = ""
                    End Try

                    Try
                        intUsoCfdi = darClientes.GetInt32(38)
                    Catch ex As Exception
                        intUsoCfdi = 0
                    End Try

                    ' Errors raised by the called routines (Leer_Ciudad, Exhibe_CtaContab,
                    ' Leer_Gpo and the others) are not caught by the inner Try blocks. They jump
                    ' to the outer Catch before this line, so the flag stays False.
                    bolExisteRegistro = True
                Else
                    cmbPre.SelectedIndex = 0
                End If
            Else
                ' When no client matches, only the price combo is reset. All other controls keep
                ' their previous values.
                cmbPre.SelectedIndex = 0
            End If
        Catch eLeer_Cli As Exception
            ' Only the message is shown. The caller learns of the failure through
            ' bolExisteRegistro being False.
            MessageBox.Show(eLeer_Cli.Message.ToString)
        Finally
            cmdClientes.Dispose()
            dapClientes.Dispose()
            If darClientes IsNot Nothing Then darClientes.Close()
            ' Closing and disposing here means the next routine must set the connection string and
            ' open cnnBDOpe again.
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the statement already placed in strDatos against the operations database. Callers must
    ''' build strDatos first. Errors are rethrown, so the caller's Catch shows them and skips the
    ''' steps that follow a successful update.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            ' A bare Throw keeps the original exception and stack trace. Finally still closes the
            ' connection before the error reaches the caller.
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs strDatos the same way as Actualiza_datos, but against modstrcnnBDPdv on the same
    ''' cnnBDOpe object. It shows errors itself instead of rethrowing, so the caller carries on
    ''' after a failure.
    ''' </summary>
    Private Sub Actualiza_datosPdv()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDPdv
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            ' Err.Number and Err.Description are filled from the exception just caught.
            MessageBox.Show("Error al actualizar datos:" & CStr(Err.Number) & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Identical to Actualiza_datos in connection and statement, but a failure is shown here and
    ''' the method returns normally, so the caller is not told of it.
    ''' </summary>
    Private Sub Actualiza_datosOpe()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & CStr(Err.Number) & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This uses cnnBDCli as it is, without opening or closing it, so the caller must have it open.
    ''' Errors are shown in a message box and not rethrown; they set bolError, which the caller
    ''' clears first.
    ''' </summary>
    Private Sub Actualiza_datosOpe2()
        Try
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCli)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            bolError = True
            MessageBox.Show("Error al actualizar datos:" & CStr(Err.Number) & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Only the command is disposed. cnnBDCli stays open, so the caller can run several
            ' statements on one connection before closing it.
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Enabled on every editing control, frame and toolbar button to bolValor in one call, so
    ''' the form is locked or unlocked as a whole.
    ''' </summary>
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)

        fraCuenta.Enabled = bolValor
        fraCuentaX.Enabled = bolValor
        txtRfc.Enabled = bolValor
        txtNom.Enabled = bolValor
        txtDom.Enabled = bolValor
        txtNum.Enabled = bolValor
        txtCol.Enabled = bolValor
        txtCiu.Enabled = bolValor
        txtMun.Enabled = bolValor
        txtCp.Enabled = bolValor
        txtTel.Enabled = bolValor
        txtFax.Enabled = bolValor
        txtEma.Enabled = bolValor
        txtCC.Enabled = bolValor
        chkEnvEma.Enabled = bolValor
        txtCveSat.Enabled = bolValor

        txtCtaBan.Enabled = bolValor
        txtFol.Enabled = bolValor
        cmbPre.Enabled = bolValor
        txtDsc.Enabled = bolValor
        txtCur.Enabled = bolValor
        txtGpo.Enabled = bolValor
        txtCorp.Enabled = bolValor
        txtAge.Enabled = bolValor
        fraSel.Enabled = bolValor
        txtZon.Enabled = bolValor
        txtDias.Enabled = bolValor
        txtCre.Enabled = bolValor
        chkHabCre.Enabled = bolValor
        txtNomCom.Enabled = bolValor
        cmbRegFis.Enabled = bolValor
        cmbForPag.Enabled = bolValor
        cmbMetPag.Enabled = bolValor
        txtCtaPag.Enabled = bolValor
        cmbUsoCfdi.Enabled = bolValor

        chkZonFro.Enabled = bolValor
        ctxtClaveIva.Enabled = bolValor
        txtNip.Enabled = bolValor
        chkFacSem.Enabled = bolValor
        cmbFrecuencia.Enabled = bolValor
        CmbDayOfWeek.Enabled = bolValor
        TxbDiasF.Enabled = bolValor

        txtLin1.Enabled = bolValor
        txtLin2.Enabled = bolValor
        txtLin3.Enabled = bolValor
        txtLin4.Enabled = bolValor

        SeleccionToolStripButton.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
        CtaCntToolStripButton.Enabled = bolValor

        ' These two group boxes ignore bolValor. Each is enabled only when its flag, mintCnxRfc or
        ' mintCnxPdv, equals 1, so passing True still leaves them disabled otherwise, and passing
        ' False leaves them enabled when the flag is 1.
        If mintCnxRfc = 1 Then
            GroupBox4.Enabled = True
        Else
            GroupBox4.Enabled = False
        End If
        If mintCnxPdv = 1 Then
            GroupBox8.Enabled = True
        Else
            GroupBox8.Enabled = False
        End If
    End Sub


End Class
End Namespace
