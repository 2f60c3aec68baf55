#Region " --- Tablas utilizadas en esta forma --- "
'   CxcDoc
'   CxcCdx
'   CorPol
'   CorMov
'   CnfCon
'
#End Region

Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ManBorCdx
    Inherits System.Windows.Forms.Form

#Region "   Variables ventana "
#End Region

#Region " --- Load --- "
    ''' <summary>
    ''' Shows customer document movements in two grids: grdDoc lists them and grdCdx2 shows the
    ''' linked accounting entries. The client, document, date, name, sign and amount filters each
    ''' call Procesa_grid to refresh the list. Clicking a row runs several checks on the movement:
    ''' the year, whether it came from invoicing, whether it has payments and whether its month is
    ''' audited. If all pass, the movement is loaded into the detail fields read-only and the delete
    ''' button is enabled. The click must run first because it fills the shared strClave, strNumCli
    ''' and intClave fields that Verificar_PagosCxc and Proceso_grabar use. Proceso_grabar writes
    ''' the detail fields back to CxcDoc and CxcCdx and logs the change.
    ''' </summary>
    Private Sub frmCxc_ManBorCdx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared here because mnuConDoc_Click treats a non-empty modClaveDoc after its dialog as
        ' a chosen document.
        modClaveDoc = ""
        Inicializar_filtros()
        Exhibe_grid()
        modClaveCli = 0
        If modClaveCli <> 0 Then
            txtCli.Text = modClaveCli
        Else
            Exhibe_Totales()
        End If
        Procesa_grid()
        Tool_tips()
        modStrSort = ""
        ' A modStaRep of 1 turns off inserting new movements.
        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If
        grdCdx2.CaptionBackColor = Color.Orange
        Conexion_a_Contabilidad()

        'HAGO VISIBLE O NO EL BOTON DE INSERTAR NUEVO MOVIMIENTO EN CXC_SIERRA
        InsertarToolStripButton.Enabled = False

        Dim LogoSierra As claseLogoSierra
        Dim Clase_resize As New claseResizeForm
        ' ResizeGrid works on whatever grid mGrd holds at the moment it is called, so mGrd must be
        ' set to each grid before its call.
        Clase_resize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdDoc
        Clase_resize.ResizeGrid()

        mGrd = grdCdx2
        Clase_resize.ResizeGrid()

        Me.CenterToScreen()
        LogoSierra = New claseLogoSierra
        LogoSierra.clase_ExhibeLogo()
        ' A missing logo image or icon is ignored so the form still opens.
        Try
            PicLogo.Image = LogoSierra.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = LogoSierra.clase_icon
        Catch ex As Exception

        End Try

        ' The cursor starts in the name filter.
        txtNombre.Focus()

    End Sub
#End Region

#Region " --- Dato numérico (Importe de búsqueda) --- "
    Private Sub txtImp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus
        ' Refilters only when the amount is non-empty and numeric and a sign other than the first
        ' entry is chosen; for example "1234.5" is shown as "1,234.50" with the current culture's
        ' separators.
        If Len(Me.txtImp.Text) <> 0 AndAlso cmbSigno.SelectedIndex <> 0 AndAlso IsNumeric(Me.txtImp.Text) Then
            Me.txtImp.Text = Format(CDec(Me.txtImp.Text), "#,##0.00")
            Procesa_grid()
        End If
    End Sub

    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        ' Enter or Down applies the same formatting and refilter as leaving the box.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtImp.Text) <> 0 AndAlso cmbSigno.SelectedIndex <> 0 AndAlso IsNumeric(Me.txtImp.Text) Then
                Me.txtImp.Text = Format(CDec(Me.txtImp.Text), "#,##0.00")
                Procesa_grid()
            End If
        End If
    End Sub

    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Enter, Tab and Escape are swallowed here so they are not typed into the box; KeyDown
        ' handles the navigation instead.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' Accepts digits, control keys, '.' and '-' anywhere in the text, so "1-2" can be typed;
        ' the IsNumeric checks elsewhere keep such text from being used.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
        Else
            e.Handled = True
        End If
    End Sub
#End Region

#Region "   Cliente "
    Private Sub txtCli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        ' The lookup runs only once the typed key reaches MaxLength and bLoad is not set. Leer_Cli
        ' sets bolExisteCli, which decides between refiltering and flagging the box with an error.
        If Len(Me.txtCli.Text) = Me.txtCli.MaxLength Then
            If bLoad = False Then
                Leer_Cli()
                If bolExisteCli = True Then
                    ErrorProv.SetError(txtCli, "")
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

    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtCli.Text) <> 0 Then
                ' Left-pads the key with zeros to five characters; for example "42" becomes
                ' "00042". Setting Text raises txtCli_TextChanged, which then runs the lookup.
                Me.txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If
    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' The client key accepts only digits and control keys.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

#End Region

#Region " --- Documento --- "

    Private Sub txtDoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtDoc.TextChanged
        ' When the length matches modintDigDoc, strDoc is set to the view query before Leer_Doc
        ' runs. Leer_Doc reports the result through bolExisteDoc.
        If Len(Me.txtDoc.Text) = modintDigDoc Then
            strDoc = "SELECT * FROM vwCdx WHERE aDoc = " & PreparaStr(txtDoc.Text)
            Leer_Doc()
            If bolExisteDoc = True Then
                ' Setting index 1 also raises cmbRep_SelectedIndexChanged, which shows gbOrd and
                ' turns grid sorting off.
                cmbRep.SelectedIndex = 1 'por documento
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

    Private Sub txtDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtDoc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtDoc.Text) <> 0 Then
                ' Pads with zeros to modintDigDoc characters; for example, with six digits "123"
                ' becomes "000123", which then triggers the lookup in TextChanged.
                Me.txtDoc.Text = StrDup(modintDigDoc - Len(txtDoc.Text), "0") & txtDoc.Text
            Else
                txtImp.Focus()
            End If
        End If
    End Sub

    Private Sub txtDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtDoc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtDoc.KeyUp
        ' Up or Escape moves back to the name filter.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtNombre.Focus()
        End If
    End Sub
#End Region

#Region " --- Consulta de clientes --- "
    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click
        Dim FConClie As New frmCxc_ConsultaClientes
        FConClie.ShowDialog()
        ' An empty modClaveCli after the dialog means no client was picked. Otherwise assigning
        ' txtCli.Text raises the client lookup.
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli
        End If
    End Sub
#End Region

#Region "   Consulta de documentos "
    Private Sub mnuConDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConDoc.Click
        Dim FConDoc As New frmCxc_ConsultarDocs
        FConDoc.ShowDialog()
        ' A non-empty modClaveDoc is copied into txtDoc, which raises the document lookup.
        If Len(modClaveDoc) <> 0 Then
            txtDoc.Text = modClaveDoc
        Else
            txtDoc.Focus()
        End If
    End Sub
#End Region

#Region " --- Fecha --- "
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        ' Date changes refilter only when bLoad is not set.
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
#End Region

#Region " --- Nombre --- "
    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If bLoad = False Then Procesa_grid()
    End Sub
#End Region

#Region " --- Signo "
    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
        If bLoad = False Then
            ' Index 0 means no amount comparison, so nothing is refiltered; any other sign
            ' refilters only if an amount has been typed.
            If cmbSigno.SelectedIndex = 0 Then Exit Sub
            If Len(Me.txtImp.Text) <> 0 Then Procesa_grid()
        End If
    End Sub
#End Region

#Region " --- Filtrar los documentos --- "
    Private Sub cmbRep_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmbRep.SelectedIndexChanged
        ' Only the last listing (index 3) turns on sorting, both on the grid and on its first
        ' table style, so the grid must already have at least one table style. Indexes 1 and 2
        ' show the gbOrd group instead.
        Select Case cmbRep.SelectedIndex
            Case 0 'Listado General
                grdDoc.AllowSorting = False
                grdDoc.TableStyles.Item(0).AllowSorting = False
                gbOrd.Visible = False
            Case 1 'Por documento
                grdDoc.AllowSorting = False
                grdDoc.TableStyles.Item(0).AllowSorting = False
                gbOrd.Visible = True
            Case 2 'Por clie-prod
                grdDoc.AllowSorting = False
                grdDoc.TableStyles.Item(0).AllowSorting = False
                gbOrd.Visible = True
            Case 3 'Por clie-prod-fech
                grdDoc.AllowSorting = True
                grdDoc.TableStyles.Item(0).AllowSorting = True
                gbOrd.Visible = False
        End Select
    End Sub
#End Region

#Region " --- Cargo "
    Private Sub txtCarX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtCarX.KeyDown
        ' Formats the charge on Enter or Down; text that cannot be converted becomes "0.00". Focus
        ' then moves to the description.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                Me.txtCarX.Text = Format(CDec(Me.txtCarX.Text), "#,##0.00")
            Catch ex As Exception
                Me.txtCarX.Text = Format(0, "#,##0.00")
            End Try
            txtDesX.Focus()
        End If
    End Sub

    Private Sub txtCarX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtCarX.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then

        Else
            e.Handled = True
        End If
    End Sub
#End Region

#Region " --- Abono "
    Private Sub txtAboX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtAboX.KeyDown

        ' Formats the credit the same way, with "0.00" for unconvertible text, and moves focus to
        ' the description.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                Me.txtAboX.Text = Format(CDec(Me.txtAboX.Text), "#,##0.00")
            Catch ex As Exception
                Me.txtAboX.Text = Format(0, "#,##0.00")
            End Try
            txtDesX.Focus()
        End If

    End Sub

    Private Sub txtAboX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtAboX.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtAboX_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtAboX.KeyUp
        ' Up or Escape moves back from the credit to the charge.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCarX.Focus()
        End If
    End Sub
#End Region

#Region " --- Fecha "
    Private Sub dtpFecX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles dtpFecX.ValueChanged
        Try
            ' Counts the days from the movement date to the due date; for example, from the 1st to
            ' the 31st of the same month gives 30, and a due date before the movement date gives a
            ' negative number.
            intDias = DateDiff(DateInterval.Day, Me.dtpFecX.Value, Me.dtpVenX.Value)
        Catch ex As Exception
            intDias = 0
        End Try
        Me.lblDiasX.Text = intDias.ToString
        Me.dtpVenX.Focus()
    End Sub

    Private Sub dtpVenX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles dtpVenX.ValueChanged
        Try
            ' Recomputes the same day count when the due date changes, then moves to the
            ' description.
            intDias = DateDiff(DateInterval.Day, Me.dtpFecX.Value, Me.dtpVenX.Value)
        Catch ex As Exception
            intDias = 0
        End Try
        Me.lblDiasX.Text = intDias.ToString
        txtDesX.Focus()
    End Sub
#End Region

#Region " --- Descripción --- "
    Private Sub txtDesX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesX.KeyDown
        ' Enter or Down from the description goes to the charge.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtCarX.Focus()
        End If
    End Sub

    Private Sub txtDesX_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesX.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtAboX.Focus()
        End If
    End Sub
#End Region

#Region " --- Grid para documentos --- "

    ''' <summary>
    ''' Handles both Click and DoubleClick, so either one loads the selected movement.
    ''' </summary>
    Private Sub grdDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.DoubleClick, grdDoc.Click
        ' CurrentRowIndex is -1 when no row is current.
        If grdDoc.CurrentRowIndex = -1 Then Exit Sub
        intCRI = grdDoc.CurrentRowIndex
        grdDoc.CurrentRowIndex = intCRI

        'Este filtro lo hago por si el documento no tiene ningún cargo o abono y solo es informativo:
        'en ese caso, no se permite modificar el documento.
        If davDoc.Count <= 0 Then Exit Sub

        datFecX = davDoc.Item(grdDoc.CurrentRowIndex).Item("aFec")
        intAno = Year(datFecX.Date)
        ' When modStaCnx is "1", a movement is only loaded if its year matches modAno.
        If modStaCnx = "1" Then
            If intAno <> modAno Then
                MessageBox.Show("No se permite modificar movimientos de años diferentes." & Chr(13) & _
                "El año de la Base de Datos es  " & modAno.ToString & "," & Chr(13) & _
                "y el año del movimiento es del " & intAno.ToString & ".", "Modificación no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        'Para saber si el documento está o no en Facturación y no permitir borrarlo:
        strClave = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
        ' The document, nature and client keys are stored before Leer_ModErp runs; its result,
        ' modErp, is checked right after.
        strNatu = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNat").ToString.Trim
        strNumCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCli").ToString.Trim
        Leer_ModErp()
        ' Only nature "0" movements marked "FAC" are refused here. Nature "1" and any other origin
        ' pass on to the next checks.
        Select Case strNatu
            Case "0"
                Select Case modErp
                    Case "FAC"

                        MessageBox.Show("Este documento fué creado desde Facturación." & Chr(13) & _
                        "Debe borrar el documento en Facturación.", _
                        "Proceso no autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        modClavePol = ""

                        Exit Sub
                    Case Else
                End Select
            Case "1"
        End Select

        ' Only nature "0" rows are checked for payments. Verificar_PagosCxc reads strClave and
        ' strNumCli, which were just set from this row.
        If strNatu = "0" Then
            Verificar_PagosCxc()
            If bolPagos = True Then
                MessageBox.Show("No se permite borrar el documento " & strClave.Trim & Chr(13) & _
                "porque ya tiene pagos aplicados." & Chr(13) & _
                "Si quiere darlo de baja, debe borrar los pagos.", "Proceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ActivarInactivar_Campos(True)
        intClave = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCon")
        strNumCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCli").ToString.Trim
        strNomCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNom").ToString.Trim
        Me.lblDocX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
        Me.lblNumX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNum").ToString.Trim
        Me.txtCarX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDeb").ToString.Trim
        ' The raw column value is reformatted; for example 1500 is shown as "1,500.00".
        Me.txtCarX.Text = Format(CDec(Me.txtCarX.Text), "#,##0.00")
        Me.txtAboX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aHab").ToString.Trim
        Me.txtAboX.Text = Format(CDec(Me.txtAboX.Text), "#,##0.00")
        Me.dtpFecX.Value = davDoc.Item(grdDoc.CurrentRowIndex).Item("aFec")
        Me.dtpVenX.Value = davDoc.Item(grdDoc.CurrentRowIndex).Item("aVen")
        ' Uses only the date parts, so the time of day does not change the day count.
        Me.lblDiasX.Text = DateDiff(DateInterval.Day, _
                         Me.dtpFecX.Value.Date, Me.dtpVenX.Value.Date).ToString
        Me.txtDesX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDes").ToString.Trim
        ' The type, bank and policy keys are kept in fields for the later steps of this handler
        ' and for the save.
        strTipMov = davDoc.Item(grdDoc.CurrentRowIndex).Item("aTip").ToString.Trim
        strBanco = davDoc.Item(grdDoc.CurrentRowIndex).Item("aBan").ToString.Trim
        strClavePol = davDoc.Item(grdDoc.CurrentRowIndex).Item("aPol").ToString.Trim

        '   Valida el periodo auditado contablemente
        If mIntCnt = 1 Then
            ' modVecAud holds one character per month, indexed by the month number; for example
            ' March checks the third character, and "1" means that month is audited.
            If Mid(modVecAud, Month(dtpFecX.Value.Date), 1) = "1" Then
                Beep()
                MessageBox.Show("El mes " & StrDup(2 - Len(Month(dtpFecX.Value).ToString), "0") & Month(dtpFecX.Value).ToString & _
                " está auditado." & Chr(13) & _
                "Si hay conexión a la Base de Datos, " & Chr(13) & _
                "pero no se permite modificar movimientos porque" & Chr(13) & _
                "el mes contable está auditado.", "Movimiento no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clears the loaded fields so the blocked movement is not left on screen.
                Inicializa_Registro()
                dtpFecX.Focus()
                Exit Sub
            End If
        End If

        grdDoc.Select(grdDoc.CurrentRowIndex)

        ' Every detail field is disabled, so the loaded movement is shown read-only and only
        ' deleting is left open.
        Me.txtCarX.Enabled = False
        Me.txtAboX.Enabled = False
        Me.dtpFecX.Enabled = False
        Me.dtpVenX.Enabled = False
        Me.txtDesX.Enabled = False

        If strClavePol <> "" Then
            Me.lblPoliza.BorderStyle = BorderStyle.Fixed3D
        Else
            Me.lblPoliza.BorderStyle = BorderStyle.None
        End If
        Me.lblPoliza.Text = strClavePol.Trim
        ' Accounting entries are loaded only when connected. Carga_FormatoGrid2 prepares the
        ' second grid, then Leer_Pol fills it and Calcula_total2 totals it, but only when the
        ' movement has a policy key.
        If modStaCnx = "1" Then

            Carga_FormatoGrid2()
            If strClavePol <> "" Then
                Me.lblPoliza.BorderStyle = BorderStyle.Fixed3D
                Leer_Pol()
                Calcula_total2()
            Else
                Me.lblPoliza.BorderStyle = BorderStyle.None
            End If
        End If
        Me.lblPoliza.Text = strClavePol.Trim
        ' Both branches disable the same fields and differ only in focus: a zero charge means a
        ' credit movement, so focus goes to the credit box.
        If CDec(Me.txtCarX.Text) = 0 Then
            Me.txtCarX.Enabled = False
            Me.txtAboX.Enabled = False
            Me.dtpVenX.Enabled = False
            Me.txtAboX.Focus()
        Else
            Me.txtCarX.Enabled = False
            Me.txtAboX.Enabled = False
            Me.dtpVenX.Enabled = False
            Me.txtCarX.Focus()
        End If

        ' bolNuevoCdx set to False marks the loaded movement as an existing one, not a new one.
        BorrarToolStripButton1.Enabled = True
        bolNuevoCdx = False

    End Sub

    ''' <summary>
    ''' Looks for nature "1" rows in the view with the same document and client; finding any row
    ''' sets bolPagos. The connection is opened and closed on every call.
    ''' </summary>
    Private Sub Verificar_PagosCxc()
        Try
            ' Reset first so a result from a previously clicked row never carries over. If the
            ' query throws, the message is shown and bolPagos is set to True.
            bolPagos = False
            cnnBDCxcPag.ConnectionString = modstrcnnBDCxc

            cnnBDCxcPag.Open()
            strPag = "SELECT * FROM vwCdx WHERE aDoc = " & PreparaStr(strClave.Trim) & _
                " AND aCli = " & PreparaStr(strNumCli.Trim) & _
                " AND aNat = " & PreparaStr("1")
            cmdPag = New SqlCommand(strPag, cnnBDCxcPag)
            dapPag.SelectCommand = New SqlCommand(strPag, cnnBDCxcPag)
            darPag = cmdPag.ExecuteReader
            ' Reading the first row is enough to confirm that a payment exists.
            If darPag.HasRows Then
                If darPag.Read Then
                    bolPagos = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            bolPagos = True
        Finally
            ' Each command and reader is released, and the connection is closed and disposed,
            ' whether the query succeeded or not.
            If cmdPag IsNot Nothing Then cmdPag.Dispose()
            If dapPag IsNot Nothing Then dapPag.Dispose()
            If darPag IsNot Nothing Then darPag.Close()
            cnnBDCxcPag.Close()
            cnnBDCxcPag.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the detail fields for the movement loaded by grdDoc_Click, using strClave for the
    ''' document and intClave for the movement row.
    ''' </summary>
    Private Sub Proceso_grabar()
        Try
            ' Dates are sent as eight-digit year-month-day text.
            strFechaG = Format(CDate(dtpFecX.Text), "yyyyMMdd").ToString
            strFechaG2 = Format(CDate(dtpVenX.Text), "yyyyMMdd").ToString
            ' A charge or credit that cannot be converted is saved as zero.
            Try
                decCargo = CDec(txtCarX.Text)
            Catch ex As Exception
                decCargo = CDec(0)
            End Try
            Try
                decAbono = CDec(txtAboX.Text)
            Catch ex As Exception
                decAbono = CDec(0)
            End Try
            ' The document header is updated only when the charge is non-zero; credit-only
            ' movements change just their CxcCdx row.
            If decCargo <> 0 Then
                strDoc = "UPDATE CxcDoc " & _
                    "SET CxcDoc_Imp = " & PreparaStr(CStr(decCargo)) & _
                    " ,CxcDoc_Fec = " & PreparaStr(strFechaG) & _
                    " ,CxcDoc_Ven = " & PreparaStr(strFechaG2) & _
                    " WHERE CxcDoc_Cve = " & PreparaStr(strClave)
                dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)
                ' Each statement is handed to Actualiza_datos through strDatos.
                strDatos = strDoc
                Actualiza_datos()
            End If
            ' The movement row is matched by intClave, the aCon value of the clicked row.
            strDoc = "UPDATE CxcCdx " & _
                "SET CxcCdx_Deb = " & PreparaStr(CStr(decCargo)) & _
                " ,CxcCdx_Hab = " & PreparaStr(CStr(decAbono)) & _
                " ,CxcCdx_Fec = " & PreparaStr(strFechaG) & _
                " ,CxcCdx_Ven = " & PreparaStr(strFechaG2) & _
                " ,CxcCdx_Des = " & PreparaStr(txtDesX.Text) & _
                " WHERE CxcCdx_Con = " & PreparaStr(CStr(intClave))
            dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)
            strDatos = strDoc
            Actualiza_datos()
            ' The audit record has type "M" and combines the document/number, the charge/credit,
            ' both dates and the client.
            strTipo = "M"
            strActividad = "Modificación: Movimiento, " & lblDocX.Text & "/" & _
                    lblNumX.Text & ", " & Me.txtCarX.Text & "/" & Me.txtAboX.Text & _
                    ", " & dtpFecX.Value.ToShortDateString & " " & dtpVenX.Value.ToShortDateString & _
                    ", " & strNumCli & " " & strNomCli
            Registra_seguridad()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' dapDoc is disposed whether the save succeeded or not.
            dapDoc.Dispose()
        End Try
    End Sub


#End Region

End Class

End Namespace
