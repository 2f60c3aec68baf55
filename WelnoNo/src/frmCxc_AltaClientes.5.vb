' Handles the client-capture form: Load resets shared state and prepares the controls, then
' keyboard events move the user through the fields, and each key typed to full length is looked up
' in OpeCli, OpeGpo, OpeZon or vwMov. The lookup routines get their inputs and return their
' results through shared fields (strClave, strCveGpo, strNomGpo, bolExisteCli, bolExisteGpo,
' bolExisteZon, bolError) rather than parameters, so each caller sets the input field before the
' call and reads the flags afterwards. Existe_Cli uses cnnBDOpeCli as its caller left it, while
' Leer_Gpo, Leer_Zon and Existe_EnMov open and close their own connections. Menu items open modal
' dialogs and read the chosen key back from module variables such as modClaveCli, modClaveGpo and
' modClaveZon.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

#Region "Variables Usadas y Conexiones"

#End Region

#Region "Alta de Clientes"

    ''' <summary>
    ''' modClaveIva, strGrupo and strTipo are reset before the helper calls that follow, so none of
    ''' those helpers sees values left behind by an earlier use of the form.
    ''' </summary>
    Private Sub FrmCom_AltaClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frsLogo As claseLogoSierra
        modClaveIva = ""
        strGrupo = "000"
        strTipo = " "
        Msg_Error()
        Carga_Combos()
        Carga_Combo()
        Asignar_Sel()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        Inicializa_MensajeCuenta()
        Inicializa_MensajeCuentax()
        Carga_controles()
        Autoriza_Opciones()
        Conexion_a_Contabilidad()

        ' A 64-bit process reports AMD64 and gets the x86 Program Files folder explicitly.
        ' Otherwise the programfiles variable is used, and for a 32-bit process on 64-bit Windows
        ' that variable also points to the x86 folder.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' Character 96 of modVecFac acts as a switch. With "1", cmbUsoCfdi and its label are shown
        ' and txtCtaPag with Label31 are hidden. Any other value does the reverse, including a
        ' modVecFac shorter than 96 characters, where Mid returns an empty string.
        If Mid(modVecFac, 96, 1) = "1" Then
            cmbUsoCfdi.Visible = True
            lblUsoCfdi.Visible = True
            Label31.Visible = False
            txtCtaPag.Visible = False
        Else
            cmbUsoCfdi.Visible = False
            lblUsoCfdi.Visible = False
            Label31.Visible = True
            txtCtaPag.Visible = True

        End If

        txtCli.Enabled = True

        Dim clase = New claseResizeForm

        ' ResizeGrid takes no grid argument, so grdSel is placed in mGrd after the form resize and
        ' before the grid call.
        clase.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdSel
        clase.ResizeGrid()
        Me.CenterToScreen()
        frsLogo = New claseLogoSierra
        frsLogo.clase_ExhibeLogo()
        ' A missing logo or icon is ignored, and the form keeps its default image and icon.
        Try
            PicLogo.Image = frsLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = frsLogo.clase_icon
        Catch ex As Exception
        End Try
        txtCli.Focus()
    End Sub

    ''' <summary>
    ''' Sets bolExisteCli to True when vwMov has any row whose aNum equals txtCli. A failed query
    ''' shows the error and also counts as existing. The routine opens and closes cnnBDOpeMov
    ''' itself.
    ''' </summary>
    Private Sub Existe_EnMov()
        Try
            bolExisteCli = False
            cnnBDOpeMov.ConnectionString = modstrcnnBDOpe
            cnnBDOpeMov.Open()
            strMov = "SELECT * FROM vwMov WHERE aNum = " & PreparaStr(txtCli.Text)
            cmdMov = New SqlCommand(strMov, cnnBDOpeMov)
            dapMov.SelectCommand = New SqlCommand(strMov, cnnBDOpeMov)
            darMov = cmdMov.ExecuteReader
            If darMov.HasRows Then
                bolExisteCli = True
            End If
        Catch ex As Exception
            bolExisteCli = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdMov.Dispose()
            dapMov.Dispose()
            If darMov IsNot Nothing Then darMov.Close()
            cnnBDOpeMov.Close()
            cnnBDOpeMov.Dispose()
        End Try
    End Sub

    Private Sub mncCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mncCli.Click
        Proceso_consultarClientes()
    End Sub

    Private Sub mnuAsgNumCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAsgNumCli.Click
        ' The connection is opened once for the whole scan because Existe_Cli runs its query on
        ' cnnBDOpeCli without opening or closing it.
        cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
        cnnBDOpeCli.Open()
        ' Returns the lowest free five-digit number: 7 becomes "00007". If all 99999 numbers
        ' exist, txtCli is left unchanged and the message is shown. A failed lookup stops the scan
        ' after its error message and also leaves txtCli unchanged.
        For intI = 1 To 99999
            strClave = StrDup(5 - Len(intI.ToString.Trim), "0") & intI.ToString.Trim
            Existe_Cli()
            ' Existe_Cli sets bolError after it has already shown its own message, so the "no
            ' space" message below is suppressed in that case.
            If bolError Then Exit For
            If Not bolExisteCli Then
                txtCli.Text = strClave
                txtCli.Focus()
                ' The connection is closed here because Exit Sub skips the cleanup at the end of
                ' the method.
                cnnBDOpeCli.Close()
                cnnBDOpeCli.Dispose()
                Exit Sub
            End If
        Next
        If Not bolError Then MessageBox.Show("No hay espacio disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        txtCli.Focus()
        cnnBDOpeCli.Close()
        cnnBDOpeCli.Dispose()
    End Sub

    Private Sub mncCiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mncCiu.Click
        Proceso_consultarCiudades()
    End Sub

    Private Sub mncAltaCiudades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mncAltaCiudades.Click
        Dim frmAltaCiu As New frmCxc_AltaCiudades
        frmAltaCiu.ShowDialog()
        txtCiu.Focus()
    End Sub

    Private Sub mnuAltaCtaContab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltaCtaContab.Click
        Dim frsCtas As New frmcxc_AltaCtaContab
        frsCtas.ShowDialog()
        txtCc1.Focus()
    End Sub

    Private Sub grdSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSel.Click
        ' CurrentRowIndex is -1 when the grid has no current row. Otherwise the whole row is
        ' highlighted, not just the clicked cell.
        If Me.grdSel.CurrentRowIndex <> -1 Then
            grdSel.Select(grdSel.CurrentRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' The aCve of the double-clicked row is used as an index into ctrlSel, and that check box is
    ''' toggled. For example, aCve "03" gives Val 3, so ctrlSel(3) flips. Keys above intMax are
    ''' ignored.
    ''' </summary>
    Private Sub grdSel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSel.DoubleClick
        If grdSel.CurrentRowIndex = -1 Then
        Else
            strSel = davSel.Item(grdSel.CurrentRowIndex)("aCve").ToString.Trim
            If Val(strSel) <= intMax Then
                If ctrlSel(CInt(strSel)).Checked Then
                    ctrlSel(CInt(strSel)).Checked = False
                Else
                    ctrlSel(CInt(strSel)).Checked = True
                End If
            End If
        End If
    End Sub

#End Region

#Region "Eventos de la Clave del Cliente"

    Private Sub txtCli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        ' Once the key reaches MaxLength, the lookup runs and the key field and the query button
        ' are locked. txtRfc_KeyUp unlocks them again.
        If Len(txtCli.Text) = txtCli.MaxLength Then
            Proceso_claveCliente()
            txtCli.Enabled = False
            ConsultaToolStripButton.Enabled = False
            txtCli.Focus()
        End If
    End Sub

    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        ' Enter or Down left-pads the key with zeros to five characters, so "42" becomes "00042".
        ' The resulting TextChanged event then starts the lookup when five equals MaxLength.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCli.Text) = 0 Then
                txtCli.Focus()
            Else
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            End If
        End If
    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        ' Enter, Tab and Escape are swallowed here because navigation is handled in KeyDown and
        ' KeyUp. Digits and other control characters such as Backspace pass, and every other
        ' character is blocked.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

#End Region

#Region "Eventos del RFC del Cliente "

    Private Sub txtRfc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRfc.KeyUp
        ' Up or Escape abandons the client being edited. The fields are cleared and disabled, and
        ' entry returns to an unlocked txtCli.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_camposTxt()
            ActivarInactivar_controles(False)
            txtCli.Enabled = True
            ConsultaToolStripButton.Enabled = True
            txtCli.Focus()
        End If
    End Sub

    Private Sub txtRfc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRfc.KeyDown
        ' mCliRfc is assigned twice. The first value is the raw trimmed text, and when chkRfc is
        ' unchecked it is refreshed after Elimina_Espacios has cleaned strRfc and the result has
        ' been written back. A failed Validar_Rfc keeps focus on txtRfc. A checked chkRfc skips
        ' both the cleanup and the validation.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            mCliRfc = txtRfc.Text.Trim
            If chkRfc.Checked = False Then
                strRfc = Me.txtRfc.Text.Trim
                Elimina_Espacios()
                Me.txtRfc.Text = strRfc
                mCliRfc = txtRfc.Text.Trim
                If Validar_Rfc() = False Then
                    txtRfc.Focus()
                End If
            End If
        End If
    End Sub

#End Region

#Region "Eventos de la Ciudad del Cliente"

    Private Sub txtCiu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCiu.TextChanged
        ' The lookup fires automatically at three characters. The KeyDown handler below runs the
        ' same lookup on Enter or Down at any length, including shorter keys.
        If Len(txtCiu.Text) = 3 Then
            Proceso_claveCiudad()
            txtCp.Focus()
        End If
    End Sub

    Private Sub txtCiu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCiu.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            Proceso_claveCiudad()
            txtCp.Focus()
        End If
    End Sub

    Private Sub txtCp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCp.TextChanged
        ' A five-character postal code advances focus to txtTel without any lookup.
        If Len(txtCp.Text) = 5 Then
            txtTel.Focus()
        End If
    End Sub

#End Region

#Region "Eventos de la Zona del Cliente"

    Private Sub txtZon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZon.TextChanged
        ' Leer_Zon reads txtZon.Text directly. A missing zone beeps, flags the box through
        ' ErrorProv and keeps focus there. A found zone clears the flag with an empty message and
        ' moves on to txtGpo.
        If Len(txtZon.Text) = txtZon.MaxLength Then
            Leer_Zon()
            If Not bolExisteZon Then
                Beep()
                ErrorProv.SetError(txtZon, "No existe la zona")
                txtZon.Focus()
            Else
                ErrorProv.SetError(txtZon, "")
                txtGpo.Focus()
            End If
        End If
    End Sub

    Private Sub txtZon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZon.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' A three-character key moves on because the lookup already ran in TextChanged. A
            ' shorter key is zero-padded, so "7" becomes "007", and that change raises TextChanged
            ' again.
            If Len(txtZon.Text) = 3 Then
                txtGpo.Focus()
            ElseIf Len(txtZon.Text) = 0 Then
                txtZon.Focus()
            Else
                txtZon.Text = StrDup(3 - Len(txtZon.Text), "0") & txtZon.Text
            End If
        End If
    End Sub

    Private Sub txtZon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZon.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtZon_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZon.KeyUp
        ' Up or Escape steps back to txtCre. The downward field order is txtDsc, txtDias, txtCre,
        ' txtCorp, txtZon, txtGpo, txtCc1.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCre.Focus()
        End If
    End Sub

#End Region

#Region "Eventos del Grupo del cliente"

    Private Sub txtGpo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            ' Leer_Gpo reads strCveGpo rather than the text box, so strCveGpo must be set first.
            ' lblGpo receives strNomGpo even when it is empty because no row matched.
            strCveGpo = txtGpo.Text
            Leer_Gpo()
            lblGpo.Text = strNomGpo
            If Not bolExisteGpo Then
                Beep()
                ErrorProv.SetError(txtGpo, "No existe el grupo")
                txtGpo.Focus()
            Else
                ErrorProv.SetError(txtGpo, "")
                txtCc1.Focus()
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtGpo.Text) = 3 Then
                txtCc1.Focus()
            ElseIf Len(txtGpo.Text) = 0 Then
                txtGpo.Focus()
            Else
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

#End Region

#Region "Eventos del Grupo Corporativo"

    Private Sub txtCorp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCorp.TextChanged
        ' txtCorp keys are checked by the same Leer_Gpo query against OpeGpo as txtGpo. The name
        ' goes to lblCorp, and focus moves to txtZon.
        If Len(txtCorp.Text) = txtCorp.MaxLength Then
            strCveGpo = txtCorp.Text
            Leer_Gpo()
            lblCorp.Text = strNomGpo
            If Not bolExisteGpo Then
                Beep()
                ErrorProv.SetError(txtCorp, "No existe el grupo")
                txtCorp.Focus()
            Else
                ErrorProv.SetError(txtCorp, "")
                txtZon.Focus()
            End If
        End If
    End Sub

    Private Sub txtCorp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCorp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCorp.Text) = 3 Then
                txtZon.Focus()
            ElseIf Len(txtCorp.Text) = 0 Then
                txtCorp.Focus()
            Else
                txtCorp.Text = StrDup(3 - Len(txtCorp.Text), "0") & txtCorp.Text
            End If
        End If
    End Sub

    Private Sub txtCorp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorp.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub


#End Region

#Region "Eventos del Tab Condiciones de Pago S.I.N. >"

    Private Sub txtDsc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Normalises the value to four decimals, so "5" becomes "5.0000" and "12.345678"
                ' becomes "12.3457". Text that does not parse, such as "", "-" or "1.2.3", becomes
                ' "0.0000".
                txtDsc.Text = Format(CDec(txtDsc.Text), "##0.0000").ToString
            Catch ex As Exception
                txtDsc.Text = Format(0D, "##0.0000").ToString
            End Try
            txtDias.Focus()
        End If
    End Sub
    Private Sub txtDsc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDsc.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            ' Dots and minus signs are accepted at any position. Malformed combinations are caught
            ' later, when KeyDown falls back to zero.
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDsc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDsc.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            cmbPre.Focus()
        End If
    End Sub

    Private Sub txtDias_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDias.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Only digits can be typed here, so failures come from empty text or from values
                ' beyond Integer range. For example, "99999999999" overflows and becomes "0".
                txtDias.Text = Format(CInt(txtDias.Text), "##0").ToString
            Catch ex As Exception
                txtDias.Text = Format(0, "##0").ToString
            End Try
            txtCre.Focus()
        End If
    End Sub
    Private Sub txtDias_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDias.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDias_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDias.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDsc.Focus()
        End If
    End Sub


    Private Sub txtCre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCre.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Formats the value with thousands grouping and two decimals, so "1234.5" becomes
                ' "1,234.50". Unparsable text becomes "0.00".
                txtCre.Text = Format(CDec(txtCre.Text), "#,##0.00").ToString
            Catch ex As Exception
                txtCre.Text = Format(0D, "#,##0.00").ToString
            End Try
            txtCorp.Focus()
        End If
    End Sub
    Private Sub txtCre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCre.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCre_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCre.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDias.Focus()
        End If
    End Sub

#End Region

#Region "Procedimientos Leer Clientes, Grupos"

    ''' <summary>
    ''' Runs on cnnBDOpeCli as the caller left it, so the caller must open that connection first, as
    ''' mnuAsgNumCli_Click does. bolError is reset on every call. A failed query sets both flags to
    ''' True, so the key counts as taken and the calling scan stops.
    ''' </summary>
    Private Sub Existe_Cli()
        Try
            bolExisteCli = False
            bolError = False
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(strClave)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows Then
                bolExisteCli = True
            End If
        Catch ex As Exception
            bolExisteCli = True
            bolError = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdCli IsNot Nothing Then cmdCli.Dispose()
            dapCli.Dispose()
            ' Closing the reader on every call lets the next call open a new reader on the same
            ' open connection, which allows only one open reader at a time unless multiple active
            ' result sets are enabled.
            If darCli IsNot Nothing Then darCli.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes the name from column 1 of the first matching row. If that column cannot be read as a
    ''' string, GetString throws, the name stays empty and bolExisteGpo stays False even though a
    ''' row exists.
    ''' </summary>
    Private Sub Leer_Gpo()
        strNomGpo = ""
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(strCveGpo)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        strNomGpo = darGpo.GetString(1).Trim
                        bolExisteGpo = True
                    Catch ex As Exception
                        strNomGpo = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdGpo IsNot Nothing Then cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same query as Leer_Gpo. When the name column cannot be read, it clears lblGpo
    ''' instead of strNomGpo, which is already empty at that point.
    ''' </summary>
    Private Sub Leer_GpoRfc()
        strNomGpo = ""
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(strCveGpo)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        strNomGpo = darGpo.GetString(1).Trim
                        bolExisteGpo = True
                    Catch ex As Exception
                        lblGpo.Text = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Leer_Gpo, a matching row alone sets bolExisteZon, even when column 1 cannot be read
    ''' and lblZon is left empty.
    ''' </summary>
    Private Sub Leer_Zon()
        lblZon.Text = ""
        bolExisteZon = False
        Try
            cnnBDOpeZon.ConnectionString = modstrcnnBDOpe
            cnnBDOpeZon.Open()
            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " & PreparaStr(txtZon.Text)
            cmdZon = New SqlCommand(strZon, cnnBDOpeZon)
            dapZon.SelectCommand = New SqlCommand(strZon, cnnBDOpeZon)
            darZon = cmdZon.ExecuteReader
            If darZon.HasRows Then
                If darZon.Read Then
                    Try
                        lblZon.Text = darZon.GetString(1).Trim
                    Catch ex As Exception
                        lblZon.Text = ""
                    End Try
                    bolExisteZon = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If darZon IsNot Nothing Then darZon.Close()
            cnnBDOpeZon.Close()
            cnnBDOpeZon.Dispose()
        End Try
    End Sub


#End Region

#Region "Proceso Consultar Clientes, Ciudades"

    Private Sub Proceso_consultarClientes()
        Dim frsCli As New frmCxc_ConsultaClientes
        frsCli.ShowDialog()
        ' An empty modClaveCli after the dialog closes is taken as no selection.
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            ' Assigning Text raises txtCli_TextChanged immediately. When the key fills MaxLength,
            ' Proceso_claveCliente therefore runs before ActivarInactivar_controles and Leer_Cli.
            txtCli.Text = modClaveCli
            ActivarInactivar_controles(True)
            Leer_Cli()
            txtCli.Enabled = False
            txtNom.Focus()
            txtNom.Text = Trim(txtNom.Text)
            txtNom.SelectAll()
        End If
    End Sub

    Private Sub Proceso_consultarCiudades()
        Dim frsCiu As New frmCxc_ConsultaCiudades
        frsCiu.ShowDialog()
        If modClaveCiudad = "" Then
            txtCiu.Focus()
        Else
            ' The three-character key also fires txtCiu_TextChanged and its lookup. The state name
            ' in strEdo is then appended to lblCiu after Leer_Ciudad.
            txtCiu.Text = modClaveCiudad
            Leer_Ciudad()
            lblCiu.Text = lblCiu.Text.Trim & ", " & strEdo.Trim
            txtCp.Focus()
        End If
    End Sub


#End Region

#Region "Submenu Zonas"

    Private Sub mnuConZon_Click(sender As Object, e As EventArgs) Handles mnuConZon.Click
        Dim frsZon As New frmCxc_ConsultarZonas
        frsZon.ShowDialog()
        If modClaveZon = "" Then
            txtZon.Focus()
        Else
            ' The assignment raises txtZon_TextChanged, which runs Leer_Zon when the key fills
            ' MaxLength and already moves focus before the line below.
            txtZon.Text = modClaveZon
            txtGpo.Focus()
        End If

    End Sub

    Private Sub mnuAltZon_Click(sender As Object, e As EventArgs) Handles mnuAltZon.Click
        Dim frs_AltZn As New frmCxc_AltaZonas
        frs_AltZn.ShowDialog()
        txtZon.Focus()

    End Sub

#End Region

#Region "SubMenu Alta - Consultar Grupo"

    ''' <summary>
    ''' Opens the same modal creation form as AltaDeGruposToolStripMenuItem, but returns focus to
    ''' txtGpo.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim frsGrupos As New frmCxc_AltaGrupos
        frsGrupos.ShowDialog()
        txtGpo.Focus()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim frsCons_Gpos As New frmCxc_ConsultaGrupos
        frsCons_Gpos.ShowDialog()
        If modClaveGpo = "" Then
            txtGpo.Focus()
        Else
            ' Leer_Gpo runs again here, so lblGpo is filled whether or not the key length made
            ' TextChanged do the lookup.
            txtGpo.Text = modClaveGpo
            strCveGpo = txtGpo.Text
            Leer_Gpo()
            lblGpo.Text = strNomGpo
            txtCc1.Focus()
        End If
    End Sub

#End Region
#Region "Eventos del SUBMENÚ Grupo"

    Private Sub AltaDeGruposToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltaDeGruposToolStripMenuItem.Click
        Dim frsGrupos As New frmCxc_AltaGrupos
        frsGrupos.ShowDialog()
        txtCorp.Focus()
    End Sub
    Private Sub ConsultarGruposToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultarGruposToolStripMenuItem.Click
        Dim frsCons_Gpos As New frmCxc_ConsultaGrupos
        frsCons_Gpos.ShowDialog()
        If modClaveGpo = "" Then
            txtCorp.Focus()
        Else
            ' Mirrors the txtGpo flow for txtCorp, with the name shown in lblCorp and focus moving
            ' on to txtZon.
            txtCorp.Text = modClaveGpo
            strCveGpo = txtCorp.Text
            Leer_Gpo()
            lblCorp.Text = strNomGpo
            txtZon.Focus()
        End If
    End Sub

#End Region

End Class
End Namespace
