' Lets the user browse and filter accounts-receivable documents from the vwCdx view, and builds
' the accounting lines for a charge or payment in a second grid. Most methods share state through
' form and module fields rather than parameters. A query string goes into strDoc before each grid
' load, a type code goes into strTipMov before Leer_Tip or Leer_TipX, and Leer_Tip's results drive
' Crear_PolizaContab. The bLoad flag keeps the filter handlers from refreshing the grid while it
' is set. Lookups against SQL Server open and dispose a connection per call, and failures show in
' a message box without being rethrown.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ManModCdx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the setup steps in order: it clears the document key, sets the filters, picks the vwCdx
    ''' query, loads and filters the grid, resizes the controls and loads the logo. strDoc is
    ''' assigned before each Exhibe_grid call in this form.
    ''' </summary>
    Private Sub frmCxc_ManModCdx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        modClaveDoc = "" ' Limpia la clave del documento

        Inicializar_filtros()

        ' When character 28 of modVecCxc is "1", the rows are limited to the client typed in
        ' txtCli. Otherwise every vwCdx row is loaded, ordered by aFec.
        If Mid(modVecCxc, 28, 1) <> "1" Then
            strDoc = "SELECT * FROM vwCdx ORDER BY aFec"
        Else
            strDoc = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(txtCli.Text) & " ORDER BY aFec"
        End If

        Exhibe_grid()

        modClaveCli = 0
        ' modClaveCli has just been set to 0, so the Else branch runs and totals are shown on
        ' load.
        If modClaveCli <> 0 Then txtCli.Text = modClaveCli Else Exhibe_Totales()

        Procesa_grid()

        Tool_tips()
        modStrSort = ""

        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If

        grdCdx2.CaptionBackColor = Color.Orange

        Conexion_a_Contabilidad()

        InsertarToolStripButton.Enabled = False

        'Ajusta los componentes en tiempo de ejecucion:  
        Dim objResize As New claseResizeForm
        ' mGrd is pointed at each grid just before its ResizeGrid call, so the two grids are
        ' adjusted one after the other.
        objResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdDoc
        objResize.ResizeGrid()
        mGrd = grdCdx2
        objResize.ResizeGrid()
        CenterToScreen()

        Dim oLogo As New claseLogoSierra
        oLogo.clase_ExhibeLogo()
        ' The image and the icon each have their own Try, so a failure in one still lets the other
        ' load and the form open.
        Try
            PicLogo.Image = oLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = oLogo.clase_icon
        Catch ex As Exception
        End Try

        txtNombre.Focus()

    End Sub

    ''' <summary>
    ''' Clears modNatX, which Leer_TipX fills with the nature of the type being modified.
    ''' </summary>
    Private Sub frmCxc_ManModCdx_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Cierra la forma
        modNatX = ""
    End Sub

    ''' <summary>
    ''' Reformats a numeric amount and refreshes the filter, but only when a sign other than index 0
    ''' is chosen. For example, "1234.5" becomes "1,234.50". Text that is not numeric is left
    ''' unchanged.
    ''' </summary>
    Private Sub txtImp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus

        If IsNumeric(txtImp.Text) Then
            If cmbSigno.SelectedIndex <> 0 Then
                txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
                Procesa_grid()
            End If
        End If

    End Sub

    Private Sub txtImp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If IsNumeric(txtImp.Text) Then
                If cmbSigno.SelectedIndex <> 0 Then
                    txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
                    Procesa_grid()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter, Tab and Escape are marked handled so the box neither inserts them nor beeps. Digits,
    ''' control keys, "." and "-" pass through, and every other key is discarded.
    ''' </summary>
    Private Sub txtImp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Looks up the client only once the text reaches txtCli.MaxLength and bLoad is False. A found
    ''' client re-queries the grid when the character-28 flag is "1", then refreshes it. A missing
    ''' client sets an error and keeps the focus in the box.
    ''' </summary>
    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged

        If Len(txtCli.Text) = txtCli.MaxLength Then
            If bLoad = False Then
                Leer_Cli()
                If bolExisteCli = True Then
                    ErrorProv.SetError(txtCli, "")
                    If Mid(modVecCxc, 28, 1) = "1" Then
                        strDoc = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(txtCli.Text) & " ORDER BY aFec"
                    End If
                    Exhibe_grid()
                    Procesa_grid()
                    txtNombre.Focus()
                Else
                    Beep()
                    ErrorProv.SetError(txtCli, "El cliente no existe")
                    txtCli.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtCli_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCli.Text) <> 0 Then
                ' Left-pads the code with zeros to five characters, so "42" becomes "00042". If
                ' MaxLength is 5, this padding fires TextChanged and the client lookup.
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If

    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds an aDoc query and calls Leer_Doc once the text is modintDigDoc characters long, with
    ''' no bLoad check. On a match, cmbRep is set to index 1, which shows gbOrd through its
    ''' SelectedIndexChanged handler.
    ''' </summary>
    Private Sub txtDoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDoc.TextChanged

        If Len(txtDoc.Text) = modintDigDoc Then
            strDoc = "SELECT * FROM vwCdx WHERE aDoc = " & PreparaStr(txtDoc.Text)
            Leer_Doc()
            If bolExisteDoc = True Then
                cmbRep.SelectedIndex = 1
                Procesa_grid()
                ErrorProv.SetError(txtDoc, "")
                txtDoc.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtDoc, "El documento no existe")
                txtDoc.Focus()
            End If
        End If

    End Sub

    Private Sub txtDoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtDoc.Text) <> 0 Then
                ' Pads with zeros to modintDigDoc characters. For example, with modintDigDoc = 6,
                ' "123" becomes "000123", and that length starts the lookup. An empty box moves
                ' the focus to txtImp instead.
                txtDoc.Text = StrDup(modintDigDoc - Len(txtDoc.Text), "0") & txtDoc.Text
            Else
                txtImp.Focus()
            End If
        End If

    End Sub

    Private Sub txtDoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtDoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyUp

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtNombre.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Opens the client search form modally and reads the chosen key from modClaveCli. An empty
    ''' value means nothing was chosen. Writing the key into txtCli starts that box's lookup.
    ''' </summary>
    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click

        Dim oFrmDist As New frmCxc_ConsultaClientes
        oFrmDist.ShowDialog()
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the client search: modClaveDoc was cleared on load, and any non-empty value
    ''' left by the dialog is copied into txtDoc, which runs the document lookup.
    ''' </summary>
    Private Sub mnuConDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConDoc.Click

        Dim oFrmDist As New frmCxc_ConsultarDocs
        oFrmDist.ShowDialog()
        If Len(modClaveDoc) <> 0 Then
            txtDoc.Text = modClaveDoc
        Else
            txtDoc.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Each date filter re-applies Procesa_grid unless bLoad is set.
    ''' </summary>
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged

        If bLoad = False Then
            Procesa_grid()
        End If

    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged

        If bLoad = False Then
            Procesa_grid()
        End If

    End Sub

    ''' <summary>
    ''' Every keystroke in the name filter refreshes the grid.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged

        If bLoad = False Then
            Procesa_grid()
        End If

    End Sub

    ''' <summary>
    ''' A sign change refreshes only when the new index is not 0 and an amount is present, the same
    ''' rule the txtImp handlers use.
    ''' </summary>
    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged

        If bLoad = False Then
            If cmbSigno.SelectedIndex <> 0 Then
                If Len(txtImp.Text) <> 0 Then
                    Procesa_grid()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only index 3 allows column sorting. Indexes 1 and 2 show the gbOrd group instead, and index
    ''' 0 does neither. Sorting is set on both the grid and its first table style so they agree.
    ''' </summary>
    Private Sub cmbRep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRep.SelectedIndexChanged

        Select Case cmbRep.SelectedIndex
            Case 0
                grdDoc.AllowSorting = False
                grdDoc.TableStyles(0).AllowSorting = False
                gbOrd.Visible = False
            Case 1
                grdDoc.AllowSorting = False
                grdDoc.TableStyles(0).AllowSorting = False
                gbOrd.Visible = True
            Case 2
                grdDoc.AllowSorting = False
                grdDoc.TableStyles(0).AllowSorting = False
                gbOrd.Visible = True
            Case 3
                grdDoc.AllowSorting = True
                grdDoc.TableStyles(0).AllowSorting = True
                gbOrd.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Formats the charge amount on Enter or Down. Empty or non-numeric text makes CDec throw, and
    ''' the box then shows "0.00". Focus moves on to the description.
    ''' </summary>
    Private Sub txtCarX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCarX.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                txtCarX.Text = Format(CDec(txtCarX.Text), "#,##0.00")
            Catch ex As Exception
                txtCarX.Text = Format(0, "#,##0.00")
            End Try
            txtDesX.Focus()
        End If

    End Sub

    Private Sub txtCarX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCarX.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same formatting as the charge box. With txtDesX and txtCarX, the arrow keys cycle the focus
    ''' through the edit fields.
    ''' </summary>
    Private Sub txtAboX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAboX.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                txtAboX.Text = Format(CDec(txtAboX.Text), "#,##0.00")
            Catch ex As Exception
                txtAboX.Text = Format(0, "#,##0.00")
            End Try
            txtDesX.Focus()
        End If

    End Sub

    Private Sub txtAboX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAboX.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtAboX_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAboX.KeyUp

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCarX.Focus()
        End If

    End Sub

    ''' <summary>
    ''' intDias is the count of days from dtpFecX to dtpVenX. For example, day 1 to day 31 of the
    ''' same month gives 30, and a due date before the document date gives a negative number.
    ''' </summary>
    Private Sub dtpFecX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecX.ValueChanged

        Try
            intDias = DateDiff(Microsoft.VisualBasic.DateInterval.Day, dtpFecX.Value, dtpVenX.Value)
        Catch ex As Exception
            intDias = 0
        End Try
        lblDiasX.Text = intDias.ToString
        dtpVenX.Focus()

    End Sub

    ''' <summary>
    ''' Recomputes the same day count when the due date changes, then moves the focus to the
    ''' description.
    ''' </summary>
    Private Sub dtpVenX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVenX.ValueChanged

        Try
            intDias = DateDiff(Microsoft.VisualBasic.DateInterval.Day, dtpFecX.Value, dtpVenX.Value)
        Catch ex As Exception
            intDias = 0
        End Try

        lblDiasX.Text = intDias.ToString
        txtDesX.Focus()

    End Sub

    Private Sub txtDesX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesX.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtCarX.Focus()
        End If

    End Sub

    Private Sub txtDesX_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesX.KeyUp

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtAboX.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Validates a type code once it reaches MaxLength. Leer_Tip sets strCveGpo, and when bLoad is
    ''' False it must equal strCveGpoX, the group Leer_TipX read for the original type. Otherwise
    ''' the change is rejected. While bLoad is True, the group check and the error clearing are
    ''' skipped.
    ''' </summary>
    Private Sub txtTip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTip.TextChanged

        If Len(txtTip.Text) = txtTip.MaxLength Then
            strTipMov = txtTip.Text
            Leer_Tip()
            If bolExisteTip = True Then
                If bLoad = False Then
                    If strCveGpo <> strCveGpoX Then
                        Beep()
                        ErrorProv.SetError(txtTip, "La modificación, debe se del mismo grupo")
                        txtTip.Focus()
                    Else
                        ErrorProv.SetError(txtTip, "")
                        txtDesX.Focus()
                    End If
                End If
            Else
                Beep()
                ErrorProv.SetError(txtTip, "El tipo de cargo o abono, no existe")
                txtTip.Focus()
            End If
        End If

    End Sub

    Private Sub txtTip_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTip.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtTip.Text) <> 0 Then
                ' Pads the type code to three digits, so "7" becomes "007".
                txtTip.Text = StrDup(3 - Len(txtTip.Text), "0") & txtTip.Text
            Else
                txtTip.Focus()
            End If
        End If

    End Sub

    Private Sub txtTip_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTip.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTip_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTip.KeyUp

    End Sub

    ''' <summary>
    ''' Sets modNat to 0 before opening the type search form. A non-empty modClaveTip is written to
    ''' txtTip, which runs its validation.
    ''' </summary>
    Private Sub mnuConTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConTip.Click

        modNat = 0
        Dim oFrmDist As New frmCxc_ConsultarTipos
        oFrmDist.ShowDialog()
        If modClaveTip = "" Then
            txtTip.Focus()
        Else
            txtTip.Text = modClaveTip
        End If

    End Sub

    ''' <summary>
    ''' Builds the entry lines in grdCdx2 for the edited movement. The description is trimmed and
    ''' cut to 150 characters. Leer_Tip supplies strNatu and the type's accounts, and the branch
    ''' chosen by strNatu decides which lines are added. Any strNatu other than "0" or "1" adds no
    ''' lines.
    ''' </summary>
    Private Sub Crear_PolizaContab()

        Carga_FormatoGrid2()

        strCtaIva = modCtaIva
        strNomIva = modNomCtaIva

        ' Makes the Registra_EnGrid2 calls below append new rows instead of overwriting the
        ' current one.
        bolNuevoCdx = True
        modConcContab = ""
        strCon = txtDesX.Text.Trim
        If Len(strCon) > 150 Then
            strCon = Mid(strCon, 1, 150)
        End If
        strRef = ""
        decDif = 0
        Leer_Cliente()
        strTipMov = txtTip.Text
        Leer_Tip()

        Select Case strNatu

            ' A charge gives three lines: the client is debited the full amount, and tax and the
            ' type's account share the credit. With 1,160.00 and modPiva = 16, the tax line is
            ' 185.60 and the sale line is 974.40, so the credits sum to the debit.
            Case "0" ' cargo

                strCta = strCtaCli
                strNom = strNomCli
                decDeb = CDec(txtCarX.Text)
                decCgo = decDeb
                decHab = 0
                Registra_EnGrid2()
                strCta = modCtaIva
                strNom = modNomCtaIva
                decDeb = 0
                decIva = decCgo * (modPiva / 100)
                decHab = decIva
                Registra_EnGrid2()
                strCta = strCtaContabTip
                strNom = strNomCtaContabTip
                decDeb = 0
                decVta = decCgo - decIva
                decHab = decVta
                Registra_EnGrid2()
                decDif = 0

            ' A payment gives two lines: the bank account from Leer_Banco is debited and the
            ' client is credited the same txtAboX amount. Leer_Banco reads strBanco, which must
            ' already be set.
            Case "1" ' abono

                Leer_Banco()
                strCta = strCtaContab
                strNom = strNombreBanco & ", CTA " & strCuentaBanco
                decDeb = CDec(txtAboX.Text)
                decHab = 0
                Registra_EnGrid2()
                strCta = strCtaCli
                strNom = strNomCli
                decDeb = 0
                decHab = CDec(txtAboX.Text)
                Registra_EnGrid2()
                decDif = 0

        End Select
        ' Totals are computed after all the lines for the chosen case have been added.
        Calcula_total2()

    End Sub

    ''' <summary>
    ''' Copies the shared fields strCta, strNom, strCon, decDeb, decHab and strRef into one grid
    ''' row. It adds a new row through davCdx2.AddNew when bolNuevoCdx is True, and otherwise
    ''' overwrites the row at grdCdx2.CurrentRowIndex. Errors are only shown in a message box.
    ''' </summary>
    Private Sub Registra_EnGrid2()

        If bolNuevoCdx = True Then
            Try
                Dim drwView2 As DataRowView
                drwView2 = davCdx2.AddNew

                drwView2.BeginEdit()
                drwView2("aCta") = strCta.Trim
                drwView2("aNom") = strNom.Trim
                drwView2("aDes") = strCon.Trim
                drwView2("aDeb") = decDeb
                drwView2("aHab") = decHab
                drwView2("aRef") = strRef.Trim
                drwView2.EndEdit()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            Try
                davCdx2.Item(grdCdx2.CurrentRowIndex)("aCta") = strCta.Trim
                davCdx2.Item(grdCdx2.CurrentRowIndex)("aNom") = strNom.Trim
                davCdx2.Item(grdCdx2.CurrentRowIndex)("aDes") = strCon.Trim
                davCdx2.Item(grdCdx2.CurrentRowIndex)("aDeb") = decDeb
                davCdx2.Item(grdCdx2.CurrentRowIndex)("aHab") = decHab
                davCdx2.Item(grdCdx2.CurrentRowIndex)("aRef") = strRef.Trim
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If

        ' Resets to append mode, so an overwrite applies to a single call and the caller must
        ' clear the flag again before each one.
        bolNuevoCdx = True

    End Sub

    ''' <summary>
    ''' Reads the CxcTip row for strTipMov by column position: 2 is the nature, 3 the group, and 6
    ''' to 9 the two account and name pairs. Each read has its own Try, so a column that cannot be
    ''' read as a string falls back to "0". bolExisteTip becomes True only after a row is read.
    ''' </summary>
    Private Sub Leer_Tip()
        Try
            bolExisteTip = False
            ' The connection string is set before every Open because the Finally block closes and
            ' disposes this same connection object at the end of each call.
            cnnBDCxcTip.ConnectionString = modstrcnnBDCxc
            cnnBDCxcTip.Open()
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Tip = " & PreparaStr(strTipMov)
            cmdTip = New SqlCommand(strTip, cnnBDCxcTip)
            dapTip.SelectCommand = New SqlCommand(strTip, cnnBDCxcTip)
            darTip = cmdTip.ExecuteReader()

            If darTip.HasRows = True Then
                If darTip.Read() Then

                    Try
                        strNatu = darTip.GetString(2).Trim
                    Catch ex As Exception
                        strNatu = "0"
                    End Try
                    Try
                        strCveGpo = darTip.GetString(3).Trim
                    Catch ex As Exception
                        strCveGpo = "0"
                    End Try
                    Try
                        strCtaContabTip = darTip.GetString(6).Trim
                    Catch ex As Exception
                        strCtaContabTip = "0"
                    End Try
                    Try
                        strNomCtaContabTip = darTip.GetString(7).Trim
                    Catch ex As Exception
                        strNomCtaContabTip = "0"
                    End Try
                    Try
                        strCtaCompTip = darTip.GetString(8).Trim
                    Catch ex As Exception
                        strCtaCompTip = "0"
                    End Try
                    Try
                        strNomCtaCompTip = darTip.GetString(9).Trim
                    Catch ex As Exception
                        strNomCtaCompTip = "0"
                    End Try

                    bolExisteTip = True

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdTip IsNot Nothing Then cmdTip.Dispose()
            dapTip.Dispose()
            If darTip IsNot Nothing Then darTip.Close()
            cnnBDCxcTip.Close()
            cnnBDCxcTip.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same CxcTip query but keeps only the nature in modNatX and the group in strCveGpoX.
    ''' These are the reference values that txtTip_TextChanged compares a new type against. It
    ''' shares bolExisteTip with Leer_Tip.
    ''' </summary>
    Private Sub Leer_TipX()
        Try
            bolExisteTip = False
            cnnBDCxcTip.ConnectionString = modstrcnnBDCxc
            cnnBDCxcTip.Open()
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Tip = " & PreparaStr(strTipMov)
            cmdTip = New SqlCommand(strTip, cnnBDCxcTip)
            dapTip.SelectCommand = New SqlCommand(strTip, cnnBDCxcTip)
            darTip = cmdTip.ExecuteReader()

            If darTip.HasRows = True Then
                If darTip.Read() Then

                    Try
                        modNatX = darTip.GetString(2).Trim
                    Catch ex As Exception
                        modNatX = "0"
                    End Try
                    Try
                        strCveGpoX = darTip.GetString(3).Trim
                    Catch ex As Exception
                        strCveGpoX = "0"
                    End Try

                    bolExisteTip = True

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdTip IsNot Nothing Then cmdTip.Dispose()
            dapTip.Dispose()
            If darTip IsNot Nothing Then darTip.Close()
            cnnBDCxcTip.Close()
            cnnBDCxcTip.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Looks up strNatu in CxcNat and overwrites strNatu with column 1 of the matched row. Any test
    ''' of strNatu against "0" or "1", as in Crear_PolizaContab, must run before this call. A value
    ''' that cannot be read becomes "".
    ''' </summary>
    Private Sub Leer_Nat()
        Try
            bolExisteNat = False
            cnnBDCxcNat.ConnectionString = modstrcnnBDCxc
            cnnBDCxcNat.Open()
            strNat = "SELECT * FROM CxcNat WHERE CxcNat_Nat = " & PreparaStr(strNatu)
            cmdNat = New SqlCommand(strNat, cnnBDCxcNat)
            dapNat.SelectCommand = New SqlCommand(strNat, cnnBDCxcNat)
            darNat = cmdNat.ExecuteReader()

            If darNat.HasRows = True Then
                If darNat.Read() Then
                    Try
                        strNatu = darNat.GetString(1).Trim
                    Catch ex As Exception
                        strNatu = ""
                    End Try
                    bolExisteNat = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNat.Dispose()
            dapNat.Dispose()
            darNat.Close()
            cnnBDCxcNat.Close()
            cnnBDCxcNat.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the ChpBan row for strBanco from the database given by modstrcnnBDCnt. Column 1 is the
    ''' bank name, 3 the account number and 4 the accounting account, and each falls back to "" if
    ''' it cannot be read. Crear_PolizaContab joins the name and number into the label of the bank
    ''' line.
    ''' </summary>
    Private Sub Leer_Banco()
        Try
            bolExisteBan = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strBan = "SELECT * FROM ChpBan WHERE ChpBan_Num = " & PreparaStr(strBanco)
            cmdBan = New SqlCommand(strBan, cnnBDCnt)
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCnt)
            darBan = cmdBan.ExecuteReader()

            If darBan.HasRows = True Then
                If darBan.Read() Then
                    Try
                        strNombreBanco = darBan.GetString(1).Trim
                    Catch ex As Exception
                        strNombreBanco = ""
                    End Try
                    Try
                        strCuentaBanco = darBan.GetString(3).Trim
                    Catch ex As Exception
                        strCuentaBanco = ""
                    End Try
                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch ex As Exception
                        strCtaContab = ""
                    End Try

                    bolExisteBan = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try

    End Sub

End Class
End Namespace
