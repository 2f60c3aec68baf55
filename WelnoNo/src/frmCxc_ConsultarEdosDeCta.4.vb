' Shows, per client, an account statement summary from the vwCdx movement view: opening balance,
' charges and payments in a date range, closing balance, overdue balance and each client's share
' of the total balance. Filter boxes for client, group, selection, name and amount zero-pad their
' codes, look them up once they reach full length, and then call Procesa_grid. The per-client
' calculation runs in the Bw1 background worker, which writes into the davCli rows, and its
' completion handler shows totals and percentages. Module-level fields (decCar, decAbo,
' strFilFecha, strFechaG, modClaveCli, strSum, cmdSum) carry values between the SQL helpers and
' their callers, so each helper must run right after its inputs are set and before its outputs are
' overwritten.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form


    Private Sub frmCxc_ConsultarEdosDeCta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objResize As claseResizeForm
        Dim objLogo As claseLogoSierra


        modClaveDoc = ""

        ' bLoad stays True while Inicializar_filtros sets control values, so the TextChanged and
        ' ValueChanged handlers that check it skip lookups and Procesa_grid during setup.
        bLoad = True

        Inicializar_filtros()

        bLoad = False


        Exhibe_grid()

        ' Fills the overall totals and DecSalTot, which Calcular_Porcentaje later divides by.
        Calcular_CliSalTotal()

        ' Puts the grid on its first row before the movement detail is loaded below.
        grdCli.CurrentRowIndex = 0

        ' Both connections are opened before Exhibe_Cardex and closed in Finally, so they are
        ' released even when loading the detail throws.
        Try
        cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
        cnnBDCxcCdx.Open()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        Exhibe_Cardex()
        Finally
        cnnBDCxcCdx.Close()
        cnnBDCxcCdx.Dispose()
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
        End Try

        Tool_tips()

        modStrSort = ""

        txtNombre.Focus()

        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If


        Leer_ParametrosCxc()

        '***********************************************
        'Para instalación 
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        ' On a 64-bit processor architecture the 32-bit program files folder is used; strPF
        ' becomes the path prefix that Exhibe_Errores builds on.
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        '***********************************************

        objResize = New claseResizeForm
        ' ResizeGrid works on the shared mGrd field, so mGrd must be set to each grid just before
        ' its call.
        objResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCli
        objResize.ResizeGrid()
        mGrd = grdCdx
        objResize.ResizeGrid()

        Me.CenterToScreen()

        objLogo = New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        ' An empty Catch leaves the form's default image or icon when the logo class cannot supply
        ' one.
        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Icon = objLogo.clase_icon
        Catch ex As Exception
        End Try

        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Opens strArch in the notepad.exe found under strPF and strDirUti and blocks the UI thread
    ''' until that window is closed; any launch failure is shown in a message box.
    ''' </summary>
    Private Sub Exhibe_Errores()

        Try
            proLoc = New Diagnostics.Process
            proLoc.StartInfo.FileName = strPF & strDirUti & "\Utilerias de Base de Datos SQL\notepad.exe"
            proLoc.StartInfo.Arguments = strArch
            proLoc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proLoc.Start()
            proLoc.WaitForExit()

            proLoc.Close()
        Catch z As Exception
            MessageBox.Show(z.Message)
        End Try
    End Sub

    Private Sub txtImp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus
        ' Runs only when an amount is entered, a comparison sign other than the first item is
        ' chosen and the text is numeric; "1234.5" is rewritten as "1,234.50" before the grid is
        ' reprocessed.
        If Len(txtImp.Text) <> 0 AndAlso cmbSigno.SelectedIndex <> 0 AndAlso IsNumeric(txtImp.Text) Then
            txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
            Procesa_grid()
        End If
    End Sub

    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtImp.Text) <> 0 AndAlso cmbSigno.SelectedIndex <> 0 AndAlso IsNumeric(txtImp.Text) Then
                txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
                Procesa_grid()
            End If
        End If
    End Sub

    Private Sub txtImp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter, Tab and Escape are swallowed here; Enter is acted on in KeyDown.
        If KeyAscii = 13 Or KeyAscii = 9 Or KeyAscii = 27 Then
            e.Handled = True
        Else
            ' Digits, control keys, the point and the minus sign pass; a malformed entry such as
            ' "1.2.3" gets through and is then rejected by the IsNumeric checks in LostFocus and
            ' KeyDown.
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged

        ' The lookup fires only when the text reaches MaxLength, which is what the zero padding in
        ' KeyDown produces.
        If Len(txtCli.Text) = txtCli.MaxLength Then

            If bLoad = False Then


                ' The connection is opened only around Leer_Cli, which sets bolExisteCli.
                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                cnnBDOpeCli.Open()

                Leer_Cli()

                cnnBDOpeCli.Close()
                cnnBDOpeCli.Dispose()

                If bolExisteCli Then
                    ErrorProv.SetError(txtCli, "")

                    Procesa_grid()

                    txtNombre.Focus()
                Else
                    VB.Beep()
                    ErrorProv.SetError(txtCli, "El cliente no existe")
                    txtCli.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCli.Text) <> 0 Then
                ' Left-pads with zeros to five characters, so "42" becomes "00042"; the assignment
                ' raises TextChanged, which does the lookup.
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If
    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Or KeyAscii = 9 Or KeyAscii = 27 Then
            e.Handled = True

        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If

        End If
    End Sub


    Private Sub txtLoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoc.TextChanged

        If Len(txtLoc.Text) = txtLoc.MaxLength Then
            ' strCveGpo is the input Leer_Gpo reads; it sets bolExisteGpo and strGpoDes.
            strCveGpo = txtLoc.Text

            Leer_Gpo()

            If bolExisteGpo Then
                lblNomLoc.Text = strGpoDes

                Cursor.Current = Cursors.WaitCursor

                Procesa_grid()

                Cursor.Current = Cursors.Default


                ' A changed group makes earlier results stale, so calculation is offered again.
                CalcularToolStripButton1.Enabled = True

                txtNombre.Focus()
                ErrorProv.SetError(txtLoc, "")

            Else
                VB.Beep()
                ErrorProv.SetError(txtLoc, "No existe el grupo")

            End If

        End If

    End Sub

    Private Sub txtLoc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtLoc.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            ' Three characters need no padding, so focus simply moves on.
            If Len(txtLoc.Text) = 3 Then
                txtNombre.Focus()
                Exit Sub
            End If

            If Len(txtLoc.Text) = 0 Then
                txtLoc.Focus()
            Else
                ' Pads to three characters, for example "7" to "007"; the assignment raises
                ' TextChanged, which does the group lookup.
                txtLoc.Text = StrDup(3 - Len(txtLoc.Text), "0") & txtLoc.Text
            End If
        End If
    End Sub

    Private Sub txtLoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoc.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Or KeyAscii = 9 Or KeyAscii = 27 Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub mnuConLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConLoc.Click
        Dim frm As frmCxc_ConsultaGrupos
        ' modStaRep is reset before opening the group lookup dialog.
        modStaRep = 0
        frm = New frmCxc_ConsultaGrupos
        frm.ShowDialog()

        ' The dialog returns its choice in modClaveGpo; an empty value means nothing was picked.
        ' Setting txtLoc.Text triggers its own lookup.
        If modClaveGpo = "" Then
            txtLoc.Focus()
            Exit Sub
        End If
        txtLoc.Text = modClaveGpo

    End Sub

    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click
        Dim frm As frmCxc_ConsultaClientes
        frm = New frmCxc_ConsultaClientes
        frm.ShowDialog()


        ' modClaveCli carries the picked client back; it is the same field the background worker
        ' overwrites per row.
        If modClaveCli = "" Then
            txtCli.Focus()
            Exit Sub
        End If
        txtCli.Text = modClaveCli


    End Sub

    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad = False Then
            ' Equal dates are allowed; an inverted range flags an error and leaves the calculate
            ' button as it was.
            If dtpFechaIni.Value <= dtpFechaFin.Value Then
                CalcularToolStripButton1.Enabled = True
                ErrorProv.SetError(dtpFechaIni, "")
                ErrorProv.SetError(dtpFechaFin, "")
            Else
                Beep()
                ErrorProv.SetError(dtpFechaIni, "Rango de fecha inválido")
            End If
        End If
    End Sub


    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = False Then
            If dtpFechaIni.Value <= dtpFechaFin.Value Then
                CalcularToolStripButton1.Enabled = True

                ErrorProv.SetError(dtpFechaIni, "")
                ErrorProv.SetError(dtpFechaFin, "")
            Else
                Beep()
                ErrorProv.SetError(dtpFechaFin, "Rango de fecha inválido")
            End If
        End If
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If bLoad = False Then
            ' Every keystroke in the name box reprocesses the grid.
            Procesa_grid()

        End If
    End Sub

    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
        If bLoad = False Then
            ' Changing the sign only matters when an amount has already been typed.
            If Len(txtImp.Text) <> 0 Then
                Procesa_grid()


            End If
        End If
    End Sub

    Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        ' Same full-length lookup as the location box, but on success focus moves on to the
        ' selection box.
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            strCveGpo = txtGpo.Text
            Leer_Gpo()
            If bolExisteGpo = False Then
                VB.Beep()
                ErrorProv.SetError(txtGpo, "No existe el grupo")
                txtGpo.Focus()
            Else
                Procesa_grid()
                ErrorProv.SetError(txtGpo, "")
                txtSel.Focus()
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtGpo.Text) <> 0 Then
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Or KeyAscii = 9 Or KeyAscii = 27 Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtSel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSel.TextChanged
        If Len(txtSel.Text) = txtSel.MaxLength Then
            ' Leer_Sel sets bolExisteSel, which decides between the error and reprocessing the
            ' grid.
            Leer_Sel()
            If bolExisteSel = False Then
                VB.Beep()
                ErrorProv.SetError(txtSel, "No existe la selección")
                txtSel.Focus()
            Else

                Procesa_grid()

                ErrorProv.SetError(txtSel, "")
                txtNombre.Focus()
            End If

        End If
    End Sub

    Private Sub txtSel_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSel.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtSel.Text) <> 0 Then
                txtSel.Text = StrDup(3 - Len(txtSel.Text), "0") & txtSel.Text
            End If
        End If
    End Sub

    Private Sub txtSel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSel.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Or KeyAscii = 9 Or KeyAscii = 27 Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub mnuConSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConSel.Click
        Dim frm As frmCxc_ConsultarSelecciones
        ' modAc is reset before opening the selection lookup; the choice comes back in
        ' modClaveSel.
        modAc = 0
        frm = New frmCxc_ConsultarSelecciones
        frm.ShowDialog()
        If modClaveSel = "" Then
            txtSel.Focus()
            Exit Sub
        End If
        txtSel.Text = modClaveSel

        txtNombre.Focus()

    End Sub
    Private Sub cmnuGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuGpo.Click
        Dim frm As frmCxc_ConsultaGrupos
        frm = New frmCxc_ConsultaGrupos
        frm.ShowDialog()

        If modClaveGpo = "" Then
            txtGpo.Focus()
            Exit Sub
        End If
        ' Setting the text triggers the group lookup in txtGpo_TextChanged, then focus goes on to
        ' the client box.
        txtGpo.Text = modClaveGpo
        txtCli.Focus()
    End Sub

    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grdCli.DoubleClick, grdCli.Click

        ' Both single and double click reload the movement detail; Exhibe_Cdx opens and closes its
        ' own connections.
        Cursor.Current = Cursors.WaitCursor

        Exhibe_Cdx()

        Cursor.Current = Cursors.Default

    End Sub


#Region "BackGround Worker"

    Private Sub Bw1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Bw1.DoWork


        ' All four connections share one connection string and are closed in Finally, also on
        ' cancellation or an exception, which then reaches RunWorkerCompleted as e.Error.
        Try
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()

        cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
        cnnBDCxcDoc.Open()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
        cnnBDCxcCdx.Open()

        ' The loop index is the davCli index. This runs on the worker thread, so the grid's cursor is
        ' not moved here (under Mono a grid moved from another thread can hang the window system).
        For intI = 0 To davCli.Count - 1

            ' Cancellation is checked once per client, so a client already being summed is
            ' finished first.
            If Bw1.CancellationPending Then
                e.Cancel = True
                Exit For
            Else

                ' The row index is sent as the progress value and assigned to PBar1.Value, so
                ' PBar1.Maximum must cover davCli.Count - 1.
                Bw1.ReportProgress(intI)

                ' modClaveCli is the @aCli parameter used by Calcular_CarHab_Fecha and
                ' Calcular_SaldoVencido.
                modClaveCli = davCli.Item(intI).Item("aCli")

                strFechaG = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString

                ' Opening-balance filter: every movement dated before the start day.
                strFilFecha = "(aFec < " & PreparaStr(strFechaG) & ")"

                Calcular_CarHab_Fecha()

                ' With 1,500 charged and 400 paid before the start day the opening balance is
                ' 1,100; it is copied out now because the next call overwrites decCar and decAbo.
                modDecSalIni = decCar - decAbo
                davCli.Item(intI).Item("aIni") = modDecSalIni

                strFec1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString
                ' Adding a day and using a strict "<" keeps every movement of the end day inside
                ' the range.
                strFec2 = Format(dtpFechaFin.Value.Date.AddDays(1), "yyyyMMdd").ToString

                strFilFecha = "(aFec >= " & PreparaStr(strFec1) & " AND aFec < " & PreparaStr(strFec2) & ")"

                Calcular_CarHab_Fecha()
                davCli.Item(intI).Item("aCar") = decCar
                davCli.Item(intI).Item("aAbo") = decAbo

                ' Closing balance is opening plus period charges minus period payments, for
                ' example 1,100 + 300 - 200 = 1,200.
                decSal = modDecSalIni + decCar - decAbo

                davCli.Item(intI).Item("aSal") = decSal

                ' Overdue balance is measured against today, not against the end of the chosen
                ' range.
                strFechaG = Format(Today.Date, "yyyyMMdd").ToString


                Calcular_SaldoVencido()

                ' Charges due before today minus payments dated up to today; with 800 due and
                ' 1,000 paid this is -200, which the next line turns into 0.
                modDecVenc = decCar - decAbo


                If modDecVenc < 0 Then modDecVenc = 0

                davCli.Item(intI).Item("aVen") = modDecVenc

            End If
        Next intI

        Finally
        cnnBDCxc.Close()
        cnnBDCxc.Dispose()

        cnnBDCxcDoc.Close()
        cnnBDCxcDoc.Dispose()

        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()

        cnnBDCxcCdx.Close()
        cnnBDCxcCdx.Dispose()
        End Try

    End Sub

    Private Sub Bw1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bw1.ProgressChanged

        ' ProgressPercentage holds the row index sent by DoWork, not a percentage.
        PBar1.Value = e.ProgressPercentage

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' CancelAsync only sets CancellationPending; the loop stops at its next client.
        Bw1.CancelAsync()
    End Sub

    Private Sub Bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
          Handles Bw1.RunWorkerCompleted
        ' Rebinding after the worker shows the values it wrote into davCli.
        grdCli.DataSource = davCli
        ' Cancellation and error both re-enable calculating; success disables it until a date or
        ' group change turns it back on.
        If e.Cancelled Then
            CalcularToolStripButton1.Enabled = True

            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Beep()
            MessageBox.Show("Proceso Cancelado...", "Status...")

        ElseIf Not (e.Error Is Nothing) Then
            'Si hubo un error se informará de ello
            CalcularToolStripButton1.Enabled = True
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Beep()
            MessageBox.Show("Ocurrió un error...", "Status...")

        Else

            ' Totals and percentages are only computed when the view has rows.
            If davCli.Count > 0 Then
                Exhibe_Totales()
                Calcular_Porcentaje()
            End If

            CalcularToolStripButton1.Enabled = False
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Beep()
        End If
        PBar1.Value = 0
    End Sub

#End Region


    ''' <summary>
    ''' Sums aDeb into decCar and aHab into decAbo for modClaveCli, limited by strFilFecha, which is
    ''' appended to the SQL as text. cnnBDCxcSal must already be open. A NULL sum (no matching rows)
    ''' and any query failure both give 0, so an error looks like no movement.
    ''' </summary>
    Private Sub Calcular_CarHab_Fecha()

        strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCli = @aCli" _
                 & " AND " & strFilFecha


        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        cmdSum.Parameters.AddWithValue("@aCli", modClaveCli)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decCar = 0
            Else
                decCar = CDec(recValor)
            End If

        Catch ex As Exception
            decCar = 0
        End Try

        strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCli = @aCli" _
                 & " AND " & strFilFecha

        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        cmdSum.Parameters.AddWithValue("@aCli", modClaveCli)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decAbo = 0
            Else
                decAbo = CDec(recValor)
            End If

        Catch ex As Exception
            decAbo = 0
        End Try

    End Sub

    ''' <summary>
    ''' Sums charges whose due date aVen is before strFechaG into decCar and payments dated on or
    ''' before strFechaG into decAbo; both compare against a yyyyMMdd string, and NULL or failure
    ''' gives 0.
    ''' </summary>
    Private Sub Calcular_SaldoVencido()


        strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCli = @aCli" _
                & " AND aVen < @aFecha"


        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        cmdSum.Parameters.AddWithValue("@aCli", modClaveCli)
        cmdSum.Parameters.AddWithValue("@aFecha", strFechaG)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decCar = 0
            Else
                decCar = CDec(recValor)
            End If

        Catch ex As Exception
            decCar = 0
        End Try

        strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCli = @aCli" _
                & " AND aFec <= @aFecha"

        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        cmdSum.Parameters.AddWithValue("@aCli", modClaveCli)
        cmdSum.Parameters.AddWithValue("@aFecha", strFechaG)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decAbo = 0
            Else
                decAbo = CDec(recValor)
            End If

        Catch ex As Exception
            decAbo = 0
        End Try


    End Sub

    ''' <summary>
    ''' The same flag enables or disables the client grid and three filter group boxes together.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)


        grdCli.Enabled = bolValor
        GroupBox1.Enabled = bolValor

        GroupBox6.Enabled = bolValor
        GroupBox8.Enabled = bolValor


    End Sub

    Private Sub Calcular_Porcentaje()


        ' A positive total is required, which also keeps the division below away from zero.
        If DecSalTot > 0 Then

            If davCli.Count > 0 Then

                For intI = 0 To davCli.Count - 1
                    ' Rows are read through CurrentRowIndex, so the cursor is moved to each row;
                    ' the grid is bound to davCli, which keeps the indexes aligned.
                    grdCli.CurrentRowIndex = intI

                    Try
                        decSal = CDec(davCli.Item(grdCli.CurrentRowIndex).Item("aSal"))
                    Catch ex As Exception
                        decSal = 0
                    End Try

                    If decSal > 0 Then
                        ' A client owing 1,200 of a 48,000 total gets 2.5; clients with zero or
                        ' negative balance get 0.
                        decPor = decSal / DecSalTot * 100
                    Else
                        decPor = 0
                    End If

                    davCli.Item(grdCli.CurrentRowIndex).Item("aPor") = decPor
                    grdCli.UnSelect(grdCli.CurrentRowIndex)
                Next
            End If
        End If


    End Sub

    Private Sub Exhibe_Cdx()

        Try
        cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
        cnnBDCxcCdx.Open()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        Exhibe_Cardex()
        Finally
        cnnBDCxcCdx.Close()
        cnnBDCxcCdx.Dispose()
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Totals cover all of vwCdx without client or date filters; DecSalTot (all charges minus all
    ''' payments) is the base for Calcular_Porcentaje.
    ''' </summary>
    Private Sub Calcular_CliSalTotal()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        strSum = "SELECT SUM(aDeb) FROM vwCdx "


        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decCar = 0
            Else
                decCar = CDec(recValor)
            End If

        Catch ex As Exception
            decCar = 0
        End Try

        strSum = "SELECT SUM(aHab) FROM vwCdx "

        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decAbo = 0
            Else
                decAbo = CDec(recValor)
            End If

        Catch ex As Exception
            decAbo = 0
        End Try

        DecSalTot = decCar - decAbo


        ' decCar is reused as a counter from here on, so its charge sum is no longer available.
        strSum = "SELECT COUNT(aDoc) FROM vwDoc"

        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decCar = 0
            Else
                decCar = CDec(recValor)
            End If

        Catch ex As Exception
            decCar = 0
        End Try
        lblDoc.Text = decCar.ToString

        strSum = "SELECT COUNT(aCve) FROM vwCdx"

        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim recValor As Object
            recValor = cmdSum.ExecuteScalar
            If IsDBNull(recValor) Then
                decCar = 0
            Else
                decCar = CDec(recValor)
            End If

        Catch ex As Exception
            decCar = 0
        End Try
        lblMov.Text = decCar.ToString

        ' The client count is the number of rows in davCli, not a database count.
        lblCliTot.Text = davCli.Count.ToString

        lblSalTot.Text = Format(DecSalTot, "#,##0.00")

        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()

    End Sub


End Class
End Namespace
