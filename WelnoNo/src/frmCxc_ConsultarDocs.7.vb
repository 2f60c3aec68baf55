' The form's toolbar handlers print reports, start a background recalculation, show or hide a
' reference area and refilter the grid. Printing takes one of two paths, chosen by chkInfAnu. The
' document path sorts and filters davDoc, builds a criteria caption in modFiltros, and passes the
' view to frmCxc_ImpReportes through modDataView and modRep. The annual path fills davInfAnu with
' four rows of monthly sums read from vwCdx over one connection. Both paths set the shared
' variables before the report form is shown modally, and they record the action with
' Registra_seguridad after it closes.
Imports System.Data.SqlClient
Imports System.Math

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints either the filtered document list or the annual summary, depending on chkInfAnu; the
    ''' wait cursor set here is restored at the end of both paths.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor

        Dim ofrmREc As frmCxc_ImpReportes
        Dim ofrmRInfAnu As frmCxc_ImpReportes

        If chkInfAnu.Checked = False Then
            ' Mid is 1-based, so this reads the 32nd character of modVecCxc; when that string is
            ' shorter, Mid returns an empty string, which differs from "1", so the grid is
            ' reprocessed.
            If Mid(modVecCxc, 32, 1) <> "1" Then
                Procesa_grid()
            End If

            If chkVen.Checked = True Then
                modMsg = " VENCIDOS"
            Else
                modMsg = ""
            End If

            Try
                modFiltros = ""

                ' An index outside 0 to 3, such as -1 with nothing selected, leaves strMsg with
                ' the value it already had, and that value heads both the caption and the activity
                ' log.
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

                ' Critérios
                modFiltros = strMsg
                If chkSinFolio.Checked = True Then
                    modFiltros = modFiltros & " Sin folio asignado"
                End If
                ' The caption grows in a fixed order: report type, the no-folio note, the date
                ' range, the balance condition, the client, the line and last the corporate group.
                modFiltros = modFiltros & " - Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString
                ' Index 0 of cmbSigno means no balance condition; otherwise an amount typed as
                ' 1234.5 appears as "1,234.50". A non-numeric amount makes CDec throw, which jumps
                ' to the Catch, shows the message and skips the report.
                If cmbSigno.SelectedIndex <> 0 Then
                    If Len(txtImp.Text) <> 0 Then
                        modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & Format(CDec(txtImp.Text), "#,##0.00")
                    End If
                End If

                ' The client is looked up only to put its name in the caption; the connection is
                ' opened just around Leer_Cli, which is given the query in strCli and the key in
                ' strCveCli, and bolExisteCli and strNomCli are read after it.
                If txtCli.Text <> "" Then '-------------Nombre del cliente
                    '   Conectar DB cliente
                    cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                    cnnBDOpeCli.Open()

                    strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(txtCli.Text)
                    strCveCli = txtCli.Text
                    Leer_Cli()

                    cnnBDOpeCli.Close()
                    cnnBDOpeCli.Dispose()

                    ' An unknown client adds nothing to the caption, and the report still runs.
                    If bolExisteCli Then
                        modFiltros = modFiltros & ",  " & txtCli.Text & " " & strNomCli
                    End If
                End If

                If txtGpo.Text <> "" Then
                    modFiltros = modFiltros & ",  L:" & txtGpo.Text & " " & lblGpo.Text.Trim
                End If

                ' Each report type sets the view's sort order and the number in modRep; radNum
                ' chooses the number columns over the name or description columns.
                Select Case cmbRep.SelectedIndex
                    Case 0
                        davDoc.Sort = "aFec, aCve"
                        modRep = 9
                    Case 1
                        If radNum.Checked = True Then
                            davDoc.Sort = "aCli, aCve, aFec"
                        Else
                            davDoc.Sort = "aNom, aCve, aFec"
                        End If
                        If chkDes.Checked = True Then
                            mTipRep = 0 ' Detallado
                        Else
                            mTipRep = 1 ' Sin detalle
                        End If
                        modRep = 12
                        ' chkEsp is tested after chkDes, so a checked special box overrides both
                        ' of the earlier values with 2.
                        If chkEsp.Checked = True Then ' Especial (Diario)
                            mTipRep = 2
                        End If

                        ' For the client report the grid is reprocessed again after the sort and
                        ' mTipRep are set, even when it was already reprocessed at the top.
                        Procesa_grid()
                    Case 2
                        If radNum.Checked = True Then
                            davDoc.Sort = "aTip, aCve, aFec"
                        Else
                            davDoc.Sort = "aDti, aCve, aFec"
                        End If
                        modRep = 13
                    Case 3
                        modRep = 4
                End Select

                ' The corporate filter replaces any RowFilter on davDoc; it always holds the group
                ' and the date range, and with chkVen it also holds status 1 and a due date no
                ' later than today.
                If txtCorp.Text <> "" Then
                    modFiltros = modFiltros & "   " & txtCorp.Text & " " & strNomGpoCorp

                    strFiltro = "(aGpoCorp = " & PreparaStr(txtCorp.Text.Trim) & ")"
                    strFilSta = "(aSta = " & PreparaStr(1) & ")"
                    strFilFechaVen = "aVen <= " & PreparaStr(Today.ToShortDateString)

                    If chkVen.Checked = True Then
                        strFiltro = strFiltro & " AND " & strFilSta & " AND " & strFilFechaVen
                    End If

                    strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
                    strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")

                    ' The upper bound is the day after the end date with a strict "<", so rows at
                    ' any time on the end date are kept; an end date of the 10th gives aFec < the
                    ' 11th.
                    strFilFecha = "(aFec >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & " AND aFec < " & PreparaStr(dtpFechaFin.Value.AddDays(1).ToShortDateString) & ")"
                    strFiltro = strFiltro & " AND " & strFilFecha

                    davDoc.RowFilter = strFiltro
                End If

                If chkConSal.Checked = True Then
                    ' With a corporate group, "aSal > 0" is added to the filter built above;
                    ' otherwise only "aSal > 0" applies when this box is checked.
                    If txtCorp.Text <> "" Then
                        davDoc.RowFilter = strFiltro & " AND aSal > 0"
                    Else
                        davDoc.RowFilter = "aSal > 0"
                    End If
                End If
                ' With no corporate group and chkConSal unchecked, the view keeps whatever
                ' RowFilter it already had.
                modDataView = davDoc

                ' The form is modal, so the log entry below is written only after it closes; an
                ' exception anywhere before this skips both the report and the log.
                ofrmREc = New frmCxc_ImpReportes
                ofrmREc.ShowDialog()

                strTipo = "R"
                strActividad = "Reporte: Documentos " & strMsg
                Registra_seguridad()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            ' The sort goes back to the key even after a caught exception, so the grid returns to
            ' its usual order after each print.
            davDoc.Sort = "aCve" 'Ordena por clave
        Else
            ' One progress step per month.
            intMax = 12
            Parametros_ProgressBar()

            Exhibe_InfAnu()

            cnnBDSum.ConnectionString = modstrcnnBDCxc
            cnnBDSum.Open()

            Dim drwInfAnu As DataRowView
            ' The last error of a monthly sum query, shown once before the report opens.
            Dim strErrSum As String = ""

            ' The four rows are created in order, Facturado, Pagado, %Porc and Saldo, with Tip 0
            ' to 3 and every month and the annual column at zero; each row has its own Try, so a
            ' failure in one still lets the others be added.
            For intI = 0 To 3
                Select Case intI
                    Case 0
                        Try
                            drwInfAnu = davInfAnu.AddNew
                            drwInfAnu.BeginEdit()
                            drwInfAnu("Tip") = 0
                            drwInfAnu("Des") = "Facturado"
                            drwInfAnu("Ene") = 0.0
                            drwInfAnu("Feb") = 0.0
                            drwInfAnu("Mar") = 0.0
                            drwInfAnu("Abr") = 0.0
                            drwInfAnu("May") = 0.0
                            drwInfAnu("Jun") = 0.0
                            drwInfAnu("Jul") = 0.0
                            drwInfAnu("Ago") = 0.0
                            drwInfAnu("Sep") = 0.0
                            drwInfAnu("Oct") = 0.0
                            drwInfAnu("Nov") = 0.0
                            drwInfAnu("Dic") = 0.0
                            drwInfAnu("Anu") = 0.0
                            drwInfAnu.EndEdit()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString)
                        End Try
                    Case 1
                        Try
                            drwInfAnu = davInfAnu.AddNew
                            drwInfAnu.BeginEdit()
                            drwInfAnu("Tip") = 1
                            drwInfAnu("Des") = "Pagado"
                            drwInfAnu("Ene") = 0.0
                            drwInfAnu("Feb") = 0.0
                            drwInfAnu("Mar") = 0.0
                            drwInfAnu("Abr") = 0.0
                            drwInfAnu("May") = 0.0
                            drwInfAnu("Jun") = 0.0
                            drwInfAnu("Jul") = 0.0
                            drwInfAnu("Ago") = 0.0
                            drwInfAnu("Sep") = 0.0
                            drwInfAnu("Oct") = 0.0
                            drwInfAnu("Nov") = 0.0
                            drwInfAnu("Dic") = 0.0
                            drwInfAnu("Anu") = 0.0
                            drwInfAnu.EndEdit()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString)
                        End Try
                    Case 2
                        Try
                            drwInfAnu = davInfAnu.AddNew
                            drwInfAnu.BeginEdit()
                            drwInfAnu("Tip") = 2
                            drwInfAnu("Des") = "%Porc"
                            drwInfAnu("Ene") = 0.0
                            drwInfAnu("Feb") = 0.0
                            drwInfAnu("Mar") = 0.0
                            drwInfAnu("Abr") = 0.0
                            drwInfAnu("May") = 0.0
                            drwInfAnu("Jun") = 0.0
                            drwInfAnu("Jul") = 0.0
                            drwInfAnu("Ago") = 0.0
                            drwInfAnu("Sep") = 0.0
                            drwInfAnu("Oct") = 0.0
                            drwInfAnu("Nov") = 0.0
                            drwInfAnu("Dic") = 0.0
                            drwInfAnu("Anu") = 0.0
                            drwInfAnu.EndEdit()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString)
                        End Try
                    Case 3
                        Try
                            drwInfAnu = davInfAnu.AddNew
                            drwInfAnu.BeginEdit()
                            drwInfAnu("Tip") = 3
                            drwInfAnu("Des") = "Saldo"
                            drwInfAnu("Ene") = 0.0
                            drwInfAnu("Feb") = 0.0
                            drwInfAnu("Mar") = 0.0
                            drwInfAnu("Abr") = 0.0
                            drwInfAnu("May") = 0.0
                            drwInfAnu("Jun") = 0.0
                            drwInfAnu("Jul") = 0.0
                            drwInfAnu("Ago") = 0.0
                            drwInfAnu("Sep") = 0.0
                            drwInfAnu("Oct") = 0.0
                            drwInfAnu("Nov") = 0.0
                            drwInfAnu("Dic") = 0.0
                            drwInfAnu("Anu") = 0.0
                            drwInfAnu.EndEdit()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message.ToString)
                        End Try
                End Select
            Next

            ' Running yearly totals of the monthly net charges and net payments.
            decCarA = 0
            decAboA = 0

            For intI = 1 To 12
                PBar1.PerformStep()

                ' The monthly charge is the sum of aDeb for rows whose aPol starts with "PF" in
                ' month intI of modAno.
                strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE MONTH(aFec) = " & PreparaStr(intI) & " AND " & _
                    "YEAR(aFec) = " & PreparaStr(modAno) & " AND " & _
                    "SUBSTRING(aPol,1,2) = " & PreparaStr("PF")
                cmdSum = New SqlCommand(strSum, cnnBDSum)
                Try
                    Dim oCar As Object
                    oCar = cmdSum.ExecuteScalar
                    ' SUM over no matching rows returns NULL, which counts as 0. The GoTo only
                    ' skips to the next step. A failed query also counts as 0, and its error is
                    ' kept in strErrSum.
                    If IsDBNull(oCar) Then
                        decCar = 0
                        GoTo Sig_Cargos
                    Else
                        decCar = oCar
                    End If
                Catch ex As Exception
                    decCar = 0
                    strErrSum = ex.Message.ToString
                End Try

Sig_Cargos:
                ' Credit notes, rows whose aPol starts with "NC", are summed from aHab for the
                ' same month.
                strSum = "SELECT SUM(aHab) FROM vwCdx WHERE MONTH(aFec) = " & PreparaStr(intI) & " AND " & _
                    "YEAR(aFec) = " & PreparaStr(modAno) & " AND " & _
                    "SUBSTRING(aPol,1,2) = " & PreparaStr("NC")
                cmdSum = New SqlCommand(strSum, cnnBDSum)
                Try
                    Dim oAbo As Object
                    oAbo = cmdSum.ExecuteScalar
                    If IsDBNull(oAbo) Then
                        decAbo = 0
                        GoTo Sig_NotCred
                    Else
                        decAbo = oAbo
                    End If
                Catch ex As Exception
                    decAbo = 0
                    strErrSum = ex.Message.ToString
                End Try

Sig_NotCred:
                ' decAbo is reused by the next query, so the credit notes are kept in decNotCre
                ' and then taken off the charges.
                decNotCre = decAbo

                ' Net charge example: PF of 1000 and NC of 100 give decCar 900.
                decCar = decCar - decAbo

                ' Payments are the aHab sum of "PI" rows for the month; the credit notes are then
                ' taken off them as well.
                strSum = "SELECT SUM(aHab) FROM vwCdx WHERE MONTH(aFec) = " & PreparaStr(intI) & " AND " & _
                    "YEAR(aFec) = " & PreparaStr(modAno) & " AND " & _
                    "SUBSTRING(aPol,1,2) = " & PreparaStr("PI")
                cmdSum = New SqlCommand(strSum, cnnBDSum)
                Try
                    Dim oAbo As Object
                    oAbo = cmdSum.ExecuteScalar
                    If IsDBNull(oAbo) Then
                        decAbo = 0
                        GoTo Sig_Ent
                    Else
                        decAbo = oAbo
                    End If
                Catch ex As Exception
                    decAbo = 0
                    strErrSum = ex.Message.ToString
                End Try

Sig_Ent:
                ' With PI of 500 and NC of 100, decAbo is 400, and the percentage becomes 400 /
                ' 900 * 100, rounded to 44.4.
                decAbo = decAbo - decNotCre

                ' If the division throws, the percentage is 0.
                Try
                    decPor = (decAbo / decCar) * 100
                Catch ex As Exception
                    decPor = 0
                End Try
                decPor = Round(decPor, 1)

                ' Both nets are also zero when the sums cancel; for example PF, NC and PI all of
                ' 100 give 0 and 0, so the balance is 0 for that month as well.
                If decCar = 0 And decAbo = 0 Then ' Si no hay movimientos en el mes
                    decSaldo = 0
                Else

                    ' The cutoff is the first day of the next month, so "aFec <" below counts
                    ' everything up to the end of month intI; for December it is the first of
                    ' January of modAno + 1.
                    If intI = 12 Then
                        datFecha = DateSerial(modAno + 1, 1, 1)
                    Else
                        datFecha = DateSerial(modAno, intI + 1, 1)
                    End If
                    strFechaG = Format(datFecha.Date, "yyyyMMdd").ToString

                    ' These totals have no lower date bound, so they run over all earlier years
                    ' and give the balance as of the end of the month.
                    strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE " & _
                            "aFec < " & PreparaStr(strFechaG) & " AND " & _
                            "SUBSTRING(aPol,1,2) = " & PreparaStr("PF")
                    cmdSum = New SqlCommand(strSum, cnnBDSum)
                    Try
                        Dim oTotCar As Object
                        oTotCar = cmdSum.ExecuteScalar
                        If IsDBNull(oTotCar) Then
                            decTotCar = 0
                            GoTo Sig_TotCar
                        Else
                            decTotCar = oTotCar
                        End If
                    Catch ex As Exception
                        decTotCar = 0
                        strErrSum = ex.Message.ToString
                    End Try

Sig_TotCar:
                    strSum = "SELECT SUM(aHab) FROM vwCdx WHERE " & _
                            "aFec < " & PreparaStr(strFechaG) & " AND " & _
                            "SUBSTRING(aPol,1,2) = " & PreparaStr("NC")
                    cmdSum = New SqlCommand(strSum, cnnBDSum)
                    Try
                        Dim oTotAbo As Object
                        oTotAbo = cmdSum.ExecuteScalar
                        If IsDBNull(oTotAbo) Then
                            decTotAbo = 0
                            GoTo Sig_TotAbo
                        Else
                            decTotAbo = oTotAbo
                        End If
                    Catch ex As Exception
                        decTotAbo = 0
                        strErrSum = ex.Message.ToString
                    End Try

Sig_TotAbo:
                    ' As in the monthly part, the cumulative credit notes are taken off both the
                    ' cumulative charges and the cumulative payments.
                    decNotCre = decTotAbo
                    decTotCar = decTotCar - decNotCre

                    strSum = "SELECT SUM(aHab) FROM vwCdx WHERE " & _
                            "aFec < " & PreparaStr(strFechaG) & " AND " & _
                            "SUBSTRING(aPol,1,2) = " & PreparaStr("PI")
                    cmdSum = New SqlCommand(strSum, cnnBDSum)
                    Try
                        Dim oTotEnt As Object
                        oTotEnt = cmdSum.ExecuteScalar
                        If IsDBNull(oTotEnt) Then
                            decTotAbo = 0
                            GoTo Sig_TotEnt
                        Else
                            decTotAbo = oTotEnt
                        End If
                    Catch ex As Exception
                        decTotAbo = 0
                        strErrSum = ex.Message.ToString
                    End Try

Sig_TotEnt:
                    decTotAbo = decTotAbo - decNotCre
                    ' Example: cumulative PF of 5000, NC of 300 and PI of 3000 give 4700 - 2700 =
                    ' 2000.
                    decSaldo = decTotCar - decTotAbo

                End If

                ' Called once per month, after decCar, decAbo, decPor and decSaldo hold that
                ' month's figures, with intI as the month number.
                Asignar_Campos()

                ' The yearly totals add up the net figures, not the raw PF or PI sums.
                decCarA = decCarA + decCar
                decAboA = decAboA + decAbo
            Next

            ' The yearly percentage comes from the yearly totals, not from an average of the
            ' monthly percentages; a division that throws leaves 0.
            Try
                decPor = (decAboA / decCarA) * 100
            Catch ex As Exception
                decPor = 0
            End Try
            decPor = Round(decPor, 1)

            ' Rows 0 to 2 of the view get the yearly figures; the Saldo row keeps the 0 it was
            ' created with.
            davInfAnu.Item(0)("Anu") = decCarA
            davInfAnu.Item(1)("Anu") = decAboA
            davInfAnu.Item(2)("Anu") = decPor

            PBar1.Visible = False

            cnnBDSum.Close()
            cnnBDSum.Dispose()

            ' Only the last query error is shown, and the report still opens with any failed sums
            ' counted as 0.
            If strErrSum <> "" Then MessageBox.Show(strErrSum)
            ' modRep and modDataView are set before the report form is created, as on the document
            ' path.
            modRep = 51
            modDataView = davInfAnu
            ofrmRInfAnu = New frmCxc_ImpReportes
            ofrmRInfAnu.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Informe anual "
            Registra_seguridad()
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CalcularToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcularToolStripButton1.Click
        ' The progress bar is sized to the rows currently visible in davDoc under its present
        ' filter.
        intMax = davDoc.Count
        Parametros_ProgressBar()

        ' The button is disabled before the worker starts; RunWorkerAsync throws if Bw1 is already
        ' busy, so this keeps a second click from calling it again.
        CalcularToolStripButton1.Enabled = False
        ActivarInactivar_Campos(False)
        ' The grid lets go of davDoc until the worker ends, so the rows it writes do not reach the
        ' grid from the worker thread.
        grdDoc.DataSource = Nothing
        btnCancelar.Visible = True
        ' Progress reporting and cancellation are switched on before the worker starts, and
        ' btnCancelar is shown for this run.
        Bw1.WorkerReportsProgress = True
        Bw1.WorkerSupportsCancellation = True

        ' Returns at once; the work runs on Bw1's background thread.
        Bw1.RunWorkerAsync()
    End Sub

    Private Sub ReferenciaToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferenciaToolStripButton2.Click
        ' GroupBox11's current visibility decides the new state, and Panel1 is set to match, so if
        ' the two ever differ Panel1 follows GroupBox11.
        Select Case GroupBox11.Visible
            Case False
                GroupBox11.Visible = True

                Panel1.Visible = True
            Case True
                GroupBox11.Visible = False

                Panel1.Visible = False
        End Select
    End Sub

    Private Sub FiltrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrarToolStripButton1.Click
        ' Only the cursor is handled here; the filtering itself is done by Procesa_grid.
        Cursor.Current = Cursors.WaitCursor

        Procesa_grid()

        Cursor.Current = Cursors.Default
    End Sub
End Class
End Namespace
