' Reads lookup values, fills and totals the policy grid, and handles the form's toolbar actions.
' Each reader opens a connection from a module connection string, copies one row, value or result
' set into shared form or module fields, and closes and disposes the connection in Finally.
' Carga_FormatoGrid2 binds grdCdx2 first, Leer_Pol later rebinds it to the rows for strClavePol,
' and Calcula_total2 then sums the bound view. The report button sets module fields such as
' modFiltros, modRep and modDataView before opening frmCxc_ImpReportes, and then logs the action
' through Registra_seguridad.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_ManBorCdx
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the CntPrm row whose key is strClaveCnt and stores its third column as a string in
    ''' modVecAud. bolExisteRegistro becomes True only when a row is found and that column reads as
    ''' a string. Any failure shows a message and leaves the flag False.
    ''' </summary>
    Private Sub Leer_ParametrosCnt()
        Try
            bolExisteRegistro = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = " & PreparaStr(strClaveCnt)
            cmdCnt = New SqlCommand(strPrm, cnnBDCnt)
            dapCnt.SelectCommand = New SqlCommand(strPrm, cnnBDCnt)
            darCnt = cmdCnt.ExecuteReader()
            If darCnt.HasRows Then
                If darCnt.Read Then
                    Try
                        ' Column index 2 is read by position, so a change in the CntPrm column
                        ' order changes which value lands here. A NULL makes GetString throw, and
                        ' the inner Catch reports it.
                        modVecAud = darCnt.GetString(2)
                        bolExisteRegistro = True
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCnt.Dispose()
            dapCnt.Dispose()
            ' The reader is closed only if ExecuteReader got far enough to assign it.
            If darCnt IsNot Nothing Then darCnt.Close()

            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    'grid de polizas
    Private Sub Carga_FormatoGrid2()
        Try
            dasCdx2.Clear()
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            ' Binding to vwPolCdx with a fixed key gives the grid the view's columns before any
            ' real policy is loaded. Leer_Pol later replaces the bound view.
            strCdx2 = "SELECT * FROM vwPolCdx WHERE aCve='0000000000'"
            dapCdx2.SelectCommand = New SqlCommand(strCdx2, cnnBDCnt)
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            davCdx2 = New DataView
            davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView()
            grdCdx2.DataSource = davCdx2
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx2.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        grdCdx2.CaptionBackColor = System.Drawing.Color.Orange
    End Sub

    Private Sub Leer_Pol()
        Try
            cnnBDCntPol.ConnectionString = modstrcnnBDCnt
            cnnBDCntPol.Open()
            strCdx2 = "SELECT * FROM vwPolCdx WHERE aCve = " & PreparaStr(strClavePol)
            dapCdx2.SelectCommand = New SqlCommand(strCdx2, cnnBDCntPol)
            ' A new DataSet is built on each call, so rows from an earlier policy never mix with
            ' the new ones.
            dasCdx2 = New DataSet()
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            If dasCdx2 IsNot Nothing Then
                davCdx2 = New DataView
                davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView()
                grdCdx2.DataSource = davCdx2
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
            cnnBDCntPol.Close()
            cnnBDCntPol.Dispose()
        End Try
        grdCdx2.CaptionBackColor = System.Drawing.Color.Orange
    End Sub

    ''' <summary>
    ''' Sums the aDeb and aHab columns by moving grdCdx2's current row through the view. This only
    ''' works while the grid is bound to davCdx2 in the same order. For three rows, the row index
    ''' goes 0, 1, 2, and each pass adds that row's amounts. With zero rows the loop does not run
    ''' and both totals show 0.00.
    ''' </summary>
    Private Sub Calcula_total2()
        decDebe = 0
        decHaber = 0
        intReg = davCdx2.Count
        grdCdx2.CurrentRowIndex = 0
        For intI = 1 To intReg
            decDebe = decDebe + CDec(davCdx2(grdCdx2.CurrentRowIndex).Item("aDeb"))
            decHaber = decHaber + CDec(davCdx2(grdCdx2.CurrentRowIndex).Item("aHab"))
            grdCdx2.CurrentRowIndex = intI
        Next
        lblReg2.Text = davCdx2.Count.ToString()
        lblDebe.Text = Format(decDebe, "#,##0.00").ToString()
        lblHaber.Text = Format(decHaber, "#,##0.00").ToString()
        Try
            ' Leaves the last row selected. For an empty view this sets -1, and any resulting
            ' error is ignored.
            grdCdx2.CurrentRowIndex = intReg - 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the CxcDoc row whose CxcDoc_Doc equals strClave and stores column index 12 in modErp.
    ''' modErp stays empty when there is no row, the value is NULL, or the query fails.
    ''' </summary>
    Private Sub Leer_ModErp()
        modErp = ""
        Try
            cnnBDCxcPol.ConnectionString = modstrcnnBDCxc
            cnnBDCxcPol.Open()
            strPol = "SELECT * FROM CxcDoc WHERE CxcDoc_Doc = @Doc"
            cmdPol = New SqlCommand(strPol, cnnBDCxcPol)
            ' If(strClave, "") sends an empty string instead of Nothing, so the parameter always
            ' carries a value. The adapter gets its own copy of the parameter because each
            ' SqlCommand owns its parameter collection. Only cmdPol is executed here.
            cmdPol.Parameters.AddWithValue("@Doc", If(strClave, ""))
            dapPol.SelectCommand = New SqlCommand(strPol, cnnBDCxcPol)
            dapPol.SelectCommand.Parameters.AddWithValue("@Doc", If(strClave, ""))
            darPol = cmdPol.ExecuteReader()
            If darPol.HasRows Then
                If darPol.Read Then
                    Try
                        modErp = darPol.GetString(12)
                    Catch ex As Exception
                        modErp = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdPol.Dispose()
            dapPol.Dispose()
            If darPol IsNot Nothing Then darPol.Close()
            cnnBDCxcPol.Close()
            cnnBDCxcPol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets both date pickers to the data range: the earliest CxcCdx_Fec and the latest CxcCdx_Ven.
    ''' It mirrors them into datFecha1 and datFecha2.
    ''' </summary>
    Private Sub Limite_Fechas()
        Try
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                ' On an empty table MIN returns NULL, CDate throws, and the Catch falls back to
                ' today. The same applies to MAX below.
                dtpFechaIni.Value = CDate(cmdFec.ExecuteScalar)
                datFecha1 = dtpFechaIni.Value
            Catch ex As Exception
                dtpFechaIni.Value = Today.Date
                datFecha1 = Today.Date
            End Try

            strFec = "SELECT MAX(CxcCdx_Ven) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                dtpFechaFin.Value = CDate(cmdFec.ExecuteScalar)
                datFecha2 = dtpFechaFin.Value
            Catch ex As Exception
                dtpFechaFin.Value = Today.Date
                datFecha2 = Today.Date
            End Try

            ' The values are set before the limits, so each picker is then locked to that range.
            ' Any error here is ignored silently by the outer Catch.
            dtpFechaIni.MinDate = dtpFechaIni.Value
            dtpFechaIni.MaxDate = dtpFechaFin.Value
            dtpFechaFin.MinDate = dtpFechaIni.Value
            dtpFechaFin.MaxDate = dtpFechaFin.Value
        Catch ex As Exception
        Finally
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        ' Resets the filters, rebuilds the document grid and processes it under a wait cursor.
        Cursor.Current = Cursors.WaitCursor
        Inicializar_filtros()
        Exhibe_grid()
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            ' If Asigna_campos throws, the form stays open and nothing is shown.
            Asigna_campos()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        modFiltros = ""
        ' The caption text chosen here is used both in the report filter line and in the audit
        ' activity text.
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
        If chkRec.Checked = True Then
            ' The receipt path turns modClaveAbo into words in currency mode "P", hands the text
            ' over through modImptxt and modImpTexto, and opens the report with modRep 25. Exit
            ' Sub then skips the filter logic and the cursor reset below.
            claImpTxt.Clase_DblImporte = Convert.ToDouble(modClaveAbo)
            claImpTxt.Clase_StrImporte = ""
            claImpTxt.Clase_StrMoneda = "P"
            'convierte un importe de numeros a texto
            claImpTxt.Clase_ConvierteImporteAtexto()
            modImptxt = claImpTxt.Clase_StrImporte
            modImpTexto = modImptxt
            mintRep = 0
            modRep = 25
            Dim frmCxcImpRep As New frmCxc_ImpReportes
            frmCxcImpRep.ShowDialog()
            strTipo = "R"
            strActividad = "Reporte: Movimientos " & strMsg
            Registra_seguridad()
            Exit Sub
        Else
            Try
                modFiltros = strMsg
                ' The filter caption builds up as, for example, "Subtotal por cliente - Del d1 al
                ' d2,  Saldo > 1,234.00,  C001 Name".
                modFiltros = modFiltros & " - Del " & dtpFechaIni.Value.ToShortDateString
                modFiltros = modFiltros & " al " & dtpFechaFin.Value.ToShortDateString
                ' The balance filter goes into the caption only when a comparison sign other than
                ' the first entry is chosen and an amount is typed. Text that is not a number
                ' makes CDec throw, and the Catch shows the error instead of the report.
                If cmbSigno.SelectedIndex <> 0 Then
                    If Len(txtImp.Text) <> 0 Then
                        modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & Format(CDec(txtImp.Text), "#,##0.00")
                    End If
                End If
                If txtCli.Text <> "" Then
                    ' Leer_Cli sets bolExisteCli and strNomCli. The customer is added to the
                    ' caption only when that lookup finds it.
                    Leer_Cli()
                    If bolExisteCli = True Then
                        modFiltros = modFiltros & ",  " & txtCli.Text & " " & strNomCli
                    End If
                End If
                ' Each report choice sets the sort order of davDoc. radNum sorts by code columns
                ' (aCli, aTip), and otherwise by name or description columns (aNom, aDti). chkRep
                ' picks the alternate report number.
                Select Case cmbRep.SelectedIndex
                    Case 0
                        davDoc.Sort = "aFec, aCve"

                        If chkRep.Checked = True Then
                            modRep = 17
                        Else
                            modRep = 14
                        End If
                    Case 1
                        If radNum.Checked = True Then
                            davDoc.Sort = "aCli, aCve, aFec"
                        Else
                            davDoc.Sort = "aNom, aCve, aFec"
                        End If
                        If chkRep.Checked = True Then
                            modRep = 18
                        Else
                            modRep = 15
                        End If
                    Case 2
                        If radNum.Checked = True Then
                            davDoc.Sort = "aTip, aCve, aFec"
                        Else
                            davDoc.Sort = "aDti, aCve, aFec"
                        End If
                        If chkRep.Checked = True Then
                            modRep = 19
                        Else
                            modRep = 16
                        End If
                    Case 3
                        davDoc.Sort = "aCve, aFec"
                        If chkRep.Checked = True Then
                            modRep = 20
                        Else
                            modRep = 6
                        End If

                End Select
                ' The sorted view is stored in the module field before the report form opens.
                modDataView = davDoc


                Dim frmCxcImpReport As New frmCxc_ImpReportes

                frmCxcImpReport.ShowDialog()
                strTipo = "R"
                strActividad = "Reporte: Movimientos " & strMsg
                Registra_seguridad()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BorrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton1.Click
        ' The delete key is the trimmed document type label joined to the trimmed number label,
        ' with no separator.
        strClave = lblDocX.Text.Trim & lblNumX.Text.Trim
        Proceso_borrar()

        Cursor.Current = Cursors.WaitCursor
        Exhibe_grid()
        Procesa_grid()
        Cursor.Current = Cursors.Default
        Try
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            ' After the grid reloads, the selection moves to the row above the one that was
            ' removed. When the first row was deleted, intCRI becomes -1 and no row is selected.
            ' Errors in this step are ignored.
            intCRI = intCRI - 1
            If intCRI <> -1 Then
                grdDoc.CurrentRowIndex = intCRI
                grdDoc.Select(grdDoc.CurrentRowIndex)
            End If
        Catch ex As Exception
        End Try
        ' Clears the record fields so the deleted document is no longer shown.
        Inicializa_Registro()
    End Sub

    Private Sub LimpiaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimpiaToolStripButton1.Click
        Inicializa_Registro()
    End Sub

End Class
End Namespace
