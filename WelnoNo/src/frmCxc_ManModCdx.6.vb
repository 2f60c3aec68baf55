' Handles part of a Windows form for receivable documents: saving, printing and refreshing a
' document grid. Before saving or printing, each row of the detail view davCdx2 has its account
' looked up in a separate accounting database, and the work stops at the first account not found.
' Saving builds the record key, writes the record, may post a journal entry, reloads the grid and
' reselects the previous row. The grid query may be limited to the client in txtCli. Printing sets
' module-level values (filter text, report number, data view) before opening the report form.
Imports System.Data
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_ManModCdx
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Walks davCdx2 by moving the grid's current row, because each account is read from the row at
    ''' grdCdx2.CurrentRowIndex. The connection opened here stays open for every lookup done by
    ''' Leer_CtaContab2. Returns False at the first missing account or error, closing the connection
    ''' first.
    ''' </summary>
    Private Function Validar_Info() As Boolean
        'Antes de Grabar validar las cuentas contables
        If davCdx2.Count > 0 Then grdCdx2.CurrentRowIndex = 0
        cnnBDCnt.ConnectionString = modstrcnnBDCnt
        cnnBDCnt.Open()

        For intI = 0 To davCdx2.Count - 1
            Try
                strCtaContab = davCdx2.Item(grdCdx2.CurrentRowIndex).Item("aCta")
                Leer_CtaContab2()
                If Not bolExisteCnt Then
                    MessageBox.Show("No existe la cuenta contable " & strCtaContab.Trim(), "Error en datos...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cnnBDCnt.Close()
                    Return False
                End If
            Catch ex As Exception
                ' Any failure reading the row or its aCta value is reported the same way as a
                ' missing account.
                MessageBox.Show("No existe la cuenta contable " & strCtaContab.Trim(), "Error en datos...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cnnBDCnt.Close()
                Return False
            End Try
            ' Moving the grid row makes the next pass read the next row of davCdx2.
            grdCdx2.CurrentRowIndex = intI + 1
        Next
        cnnBDCnt.Close()
        cnnBDCnt.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Sets bolExisteCnt to True only when CntCat returns a row whose key equals strCtaContab. It
    ''' needs cnnBDCnt already open, as Validar_Info leaves it. On a query error the message is
    ''' shown and the flag stays False.
    ''' </summary>
    Private Sub Leer_CtaContab2()
        Try
            bolExisteCnt = False

            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = " & PreparaStr(strCtaContab)
            cmdCuenta = New SqlCommand(strCuenta, cnnBDCnt)
            dapCuenta.SelectCommand = New SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader()

            If darCuenta.HasRows Then
                If darCuenta.Read() Then
                    bolExisteCnt = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            cmdCuenta.Dispose()
            dapCuenta.Dispose()
            ' The reader is closed so the shared connection can run the next lookup.
            If darCuenta IsNot Nothing Then darCuenta.Close()
        End Try
    End Sub

    Private Sub lblDocX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lblDocX.KeyDown
        Select Case e.KeyCode
            Case Keys.Return, Keys.Down 'Enter
                ' Numeric codes shorter than 8 characters are left-padded with zeros, e.g. "123"
                ' becomes "00000123". Non-numeric text is left unchanged.
                If IsNumeric(lblDocX.Text) = True AndAlso Len(lblDocX.Text) < 8 Then

                    Try
                        lblDocX.Text = StrDup((8 - Len(lblDocX.Text)), "0") & lblDocX.Text
                    Catch ex As Exception
                        lblDocX.Text = ""
                    End Try
                End If

                ' Focus moves on whether or not padding happened.
                txtCarX.Focus()

        End Select
    End Sub

    Private Sub lblDocX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblDocX.KeyPress

    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor


        Inicializar_filtros()

        ' Mid is 1-based, so this tests the 28th character of modVecCxc. Only a "1" there limits
        ' the list to the client typed in txtCli.
        If Mid(modVecCxc, 28, 1) <> "1" Then

            strDoc = "SELECT * FROM vwCdx ORDER BY aFec"

        Else

            strDoc = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(txtCli.Text) & " ORDER BY aFec"

        End If

        Exhibe_grid()
        Procesa_grid()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            ' If Asigna_campos throws, the form stays open and no error is shown.
            Asigna_campos()
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor

        '////////////////////////////////////////////////////////
        'Antes de Grabar validar las cuentas contables
        If davCdx2.Count > 0 Then
            ' A missing account stops printing before any report is chosen.
            If Validar_Info() = False Then
                Exit Sub
            End If
        End If
        '///////////////////////////////////////////////////////

        modFiltros = ""
        Select Case cmbRep.SelectedIndex
            Case 0
                strMsg = "Subtotal por fecha"
            Case 1
                strMsg = "Subtotal por cliente"
            Case 2
                strMsg = "Subtotal por tipo"
            Case 3
                strMsg = "Total documentos"
        End Select

        ' The receipt option converts modClaveAbo to words in currency "P" and opens report 25. It
        ' then logs the action and leaves without building the filter text or sorting davDoc.
        If chkRec.Checked = True Then

            'clase de funciones de importe a letra
            claImpTxt.Clase_DblImporte = modClaveAbo
            claImpTxt.Clase_StrImporte = ""
            claImpTxt.Clase_StrMoneda = "P"
            claImpTxt.Clase_ConvierteImporteAtexto()
            modImptxt = claImpTxt.Clase_StrImporte
            modImpTexto = modImptxt
            mintRep = 0
            modRep = 25

            Dim frmR As New frmCxc_ImpReportes
            frmR.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Movimientos " & strMsg
            Registra_seguridad()
            Exit Sub

        End If

        Try

            modFiltros = strMsg

            ' The filter text starts with the report caption and the date range. The balance and
            ' client conditions below are appended after commas.
            modFiltros = modFiltros & " - Del " & dtpFechaIni.Value.ToShortDateString & _
                " al " & dtpFechaFin.Value.ToShortDateString

            ' The balance condition is added only when a sign is chosen and an amount is typed. A
            ' non-numeric amount makes CDec throw, and the catch shows the error without printing.
            If cmbSigno.SelectedIndex <> 0 And Len(txtImp.Text) <> 0 Then
                modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & _
                     Format(CDec(txtImp.Text), "#,##0.00")
            End If

            If txtCli.Text <> "" Then

                Call Leer_Cli()

                ' The client and its name are added only when Leer_Cli finds it. An unknown code
                ' adds nothing.
                If bolExisteCli = True Then
                    modFiltros = modFiltros & ",  " & txtCli.Text & " " & strNomCli
                End If

            End If


            ' Each report type sets the sort of davDoc and picks one of two report numbers, the
            ' higher one when chkRep is checked. For example, index 1 with radNum sorts by client
            ' number and uses 15, or 18 with chkRep. radNum chooses codes (aCli, aTip) over names
            ' (aNom, aDti).
            Select Case cmbRep.SelectedIndex

                Case 0

                    davDoc.Sort = "aFec, aCve"
                    If chkRep.Checked Then
                        modRep = 17
                    Else
                        modRep = 14
                    End If

                Case 1

                    If radNum.Checked Then
                        davDoc.Sort = "aCli, aCve, aFec"
                    Else
                        davDoc.Sort = "aNom, aCve, aFec"
                    End If

                    If chkRep.Checked Then
                        modRep = 18
                    Else
                        modRep = 15
                    End If

                Case 2

                    If radNum.Checked Then
                        davDoc.Sort = "aTip, aCve, aFec"
                    Else
                        davDoc.Sort = "aDti, aCve, aFec"
                    End If

                    If chkRep.Checked Then
                        modRep = 19
                    Else
                        modRep = 16
                    End If


                Case 3

                    davDoc.Sort = "aCve, aFec"

                    If chkRep.Checked Then
                        modRep = 20
                    Else
                        modRep = 6
                    End If

            End Select

            ' The sorted view is handed over through modDataView before the report form opens. The
            ' activity is logged only after the dialog closes.
            modDataView = davDoc
            Dim frm As New frmCxc_ImpReportes
            frm.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Movimientos " & strMsg
            Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error en datos...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        '////////////////////////////////////////////////////////
        'Antes de Grabar validar las cuentas contables
        If davCdx2.Count > 0 Then
            ' Account validation runs before field validation, so a missing account is reported
            ' first.
            If Validar_Info() = False Then
                Exit Sub
            End If
        End If
        '///////////////////////////////////////////////////////

        If ValidaCampos() = False Then
            Exit Sub
        End If

        ' The key joins the trimmed document and number, e.g. "00000123" and "5" give "000001235".
        strClave = lblDocX.Text.Trim() & lblNumX.Text.Trim()

        Proceso_grabar()

        ' A journal entry is created and posted only when staCnx is "1", after the document is
        ' saved; a failed save leaves the journal as it was.
        If staCnx = "1" AndAlso Not bolFalloDatos Then
            Crear_PolizaContab()
            Grabar_poliza()
        End If

        ' Uses the same list query rule as the new-search button.
        If Mid(modVecCxc, 28, 1) <> "1" Then
            strDoc = "SELECT * FROM vwCdx ORDER BY aFec"
        Else
            strDoc = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(txtCli.Text) & " ORDER BY aFec"
        End If

        Exhibe_grid()
        Procesa_grid()
        ' Reselects the row at intCRI after the reload. If that index is no longer valid, the
        ' error is ignored and the entry is still cleared.
        Try
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            grdDoc.CurrentRowIndex = intCRI
            grdDoc.Select(grdDoc.CurrentRowIndex)
        Catch ex As Exception
        End Try
        Inicializa_Registro()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub LimpiaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimpiaToolStripButton1.Click
        ' Clears the entry fields with the same routine that runs after saving.
        Inicializa_Registro()
    End Sub

End Class
End Namespace
