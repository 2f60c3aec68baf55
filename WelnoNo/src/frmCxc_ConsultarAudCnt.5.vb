Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarAudCnt
    Inherits System.Windows.Forms.Form

#Region " Auditoría 5 "

    ''' <summary>
    ''' For every client with movements in vwCdx, compares its receivables balance (charges minus
    ''' payments) with the balance of its accounting account (OpeCli column 16) in CntCdx, and
    ''' writes each difference to AuditarCxc6.txt (AuditarCxc4/5.txt belong to Aud_4).
    ''' </summary>
    Private Sub Aud_5()
        ' One row per client: aDeb and aHab are that client's summed charges and payments in
        ' vwCdx, so the loop below makes one comparison per client rather than per movement.
        strDoc2 = "SELECT aCli, SUM(aDeb) AS aDeb, SUM(aHab) AS aHab FROM vwCdx GROUP BY aCli ORDER BY aCli"
        Cargar_Docs()

        ' cnnBDCnt has to be open before the loop, because Calcular_SaldoCnt runs its query on it.
        cnnBDCnt.ConnectionString = modstrcnnBDCnt
        cnnBDCnt.Open()

        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()

        strTxt = "AuditarCxc6.txt"
        strArch = Mid(CurDir(), 1, 2) + "\SierraDocs\" + strTxt ' Set file name.
        Try
            Kill(strArch) ' Borra archivo existente.
        Catch ex As Exception
        End Try
        FileOpen(1, strArch, OpenMode.Output) ' Abre archivo de salida
        ' The Try covers the whole loop so that if anything fails, file number 1 and both
        ' connections are closed before the exception is rethrown.
        Try

        bolStatus = False

        intMax = davDoc2.Count ' Números de clientes
        Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor

        intErr = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            grdDoc2.CurrentRowIndex = intI

            Try
                strCveCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCli").Trim
            Catch ex As Exception
                strCveCli = ""
            End Try
            Try
                decCar = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aDeb")
            Catch ex As Exception
                decCar = 0
            End Try
            Try
                decAbo = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aHab")
            Catch ex As Exception
                decAbo = 0
            End Try
            ' Receivables balance is charges minus payments; for example, aDeb 1500.00 and aHab
            ' 400.00 give 1100.00.
            decSalCxc = decCar - decAbo

            'Cuenta contable del cliente (strCta) y su nombre (strNomCli)
            Leer_Cli()
            ' This must run after Leer_Cli, because it reads the strCta that Leer_Cli leaves
            ' behind; an empty strCta gives a balance of 0.
            Calcular_SaldoCnt()

            ' The comparison is exact, so even a one-cent gap is reported; for example, a
            ' receivables balance of 1100.00 against 1000.00 in accounting gives 100.00. When the
            ' accounting side is higher, the difference is negative.
            decSalDif = decSalCxc - decSalCnt
            If decSalDif = 0 Then
                'Todo va bien
            Else
                'Hay Error

                If Not bolStatus Then
                    strLinea = "CLIENTES CUYO SALDO EN CUENTAS POR COBRAR NO ES IGUAL AL DE CONTABILIDAD"
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = " "
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = "-CLI- CUENTA CONTABLE---- --SALDO CXC- --SALDO CNT- -DIFERENCIA- NOMBRE DEL CLIENTE--"
                    Print(1, strLinea)
                    PrintLine(1)
                End If

                bolStatus = True

                ' A negative balance or difference keeps its minus sign, so -100.00 takes 7 of the
                ' 12 characters and gets 5 leading spaces.
                strSalCxc = Format$(decSalCxc, "##0.00").ToString.Trim
                strSalCxc = StrDup(12 - Len(strSalCxc), " ") + strSalCxc
                strSalCnt = Format$(decSalCnt, "##0.00").ToString.Trim
                strSalCnt = StrDup(12 - Len(strSalCnt), " ") + strSalCnt
                strSalDif = Format$(decSalDif, "##0.00").ToString.Trim
                strSalDif = StrDup(12 - Len(strSalDif), " ") + strSalDif

                strLinea = ""
                strLinea += strCveCli + " "
                ' Padding with 19 spaces and then cutting to 19 left-aligns the account in its
                ' column; an 8-character account gets 11 trailing spaces, and a longer one is cut
                ' at 19.
                strLinea += Mid(strCta + StrDup(19, " "), 1, 19) + " "
                strLinea += strSalCxc + " "
                strLinea += strSalCnt + " "
                strLinea += strSalDif + " "
                strLinea += Mid(strNomCli, 1, 20)

                Print(1, strLinea)
                PrintLine(1)

                intErr = intErr + 1
            End If
        Next intI
        Catch ex As Exception
            FileClose(1)
            cnnBDCnt.Close()
            cnnBDOpe.Close()
            Throw
        End Try

        Cursor.Current = Cursors.Default
        PBar1.Visible = False

        ' The file is closed before the message box, so the report is complete when
        ' Exhibe_ArchivoTxt shows it.
        FileClose(1)
        Beep()
        If bolStatus Then
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Se encontraron " + intErr.ToString + " clientes con diferencia.", _
             "Errores en Auditoría...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Los " + davDoc2.Count.ToString + " clientes auditados son correctos.", _
             "Auditoría Ok...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        End If
        ' Both connections are closed and disposed; each audit sets the ConnectionString and opens
        ' them again before use.
        cnnBDCnt.Close()
        cnnBDCnt.Dispose()

        cnnBDOpe.Close()
        cnnBDOpe.Dispose()
    End Sub 'Aud_5

    ''' <summary>
    ''' Balance (debit minus credit) of account strCta in CntCdx, into decSalCnt. Needs cnnBDCnt
    ''' open. No account, no rows or a failed query count as 0.
    ''' </summary>
    Private Sub Calcular_SaldoCnt()
        ' The reset comes first, so the early exit for an empty account also leaves 0 rather than
        ' the previous client's balance.
        decSalCnt = 0
        If strCta = "" Then Exit Sub
        ' SQL SUM over no matching rows returns NULL, which makes the whole subtraction NULL; the
        ' IsDBNull check below turns that into 0. The account is passed as a parameter, not
        ' spliced into the text.
        strSum = "SELECT SUM(CntCdx_Deb) - SUM(CntCdx_Hab) FROM CntCdx WHERE CntCdx_Cta = @Cta"
        cmdSum = New SqlCommand(strSum, cnnBDCnt)
        cmdSum.Parameters.AddWithValue("@Cta", strCta)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decSalCnt = 0
            Else
                ' The scalar is converted implicitly from Object to Decimal.
                decSalCnt = objVal
            End If
        Catch ex As Exception
            decSalCnt = 0
        End Try
    End Sub

#End Region

#Region " Auditoría 6 "

    ''' <summary>
    ''' Compares the total receivables balance (all of vwCdx) with the total balance in accounting
    ''' of the clients' accounts (each account counted once), and writes the totals to
    ''' AuditarCxc7.txt when they differ.
    ''' </summary>
    Private Sub Aud_6()
        ' This is the same grouped query as Aud_5, but here the rows are only added up, not
        ' reported one by one.
        strDoc2 = "SELECT aCli, SUM(aDeb) AS aDeb, SUM(aHab) AS aHab FROM vwCdx GROUP BY aCli ORDER BY aCli"
        Cargar_Docs()

        cnnBDCnt.ConnectionString = modstrcnnBDCnt
        cnnBDCnt.Open()

        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()

        strTxt = "AuditarCxc7.txt"
        strArch = Mid(CurDir(), 1, 2) + "\SierraDocs\" + strTxt ' Set file name.
        Try
            Kill(strArch) ' Borra archivo existente.
        Catch ex As Exception
        End Try
        ' Unlike the other audits, the output file is not opened here; it is opened only if the
        ' totals differ. When they match, the Kill above leaves no report file at all.
        Try

        bolStatus = False

        intMax = davDoc2.Count ' Números de clientes
        Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor

        ' lstCta holds the accounts already summed. If two clients share one accounting account,
        ' its CntCdx balance is added only once and is not doubled.
        Dim lstCta As New List(Of String)
        Dim decTotCnt As Decimal = 0
        decSalTot = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            grdDoc2.CurrentRowIndex = intI

            Try
                strCveCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCli").Trim
            Catch ex As Exception
                strCveCli = ""
            End Try
            Try
                decCar = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aDeb")
            Catch ex As Exception
                decCar = 0
            End Try
            Try
                decAbo = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aHab")
            Catch ex As Exception
                decAbo = 0
            End Try
            ' Every client adds to the receivables total, including one with no account; such a
            ' client adds nothing on the accounting side.
            decSalTot = decSalTot + decCar - decAbo

            'Cada cuenta contable se suma una sola vez
            Leer_Cli()
            ' An empty account is never added, and an account already in lstCta is skipped. As a
            ' result, lstCta.Count is the number of distinct accounts printed under CUENTAS.
            If strCta <> "" And Not lstCta.Contains(strCta) Then
                lstCta.Add(strCta)
                Calcular_SaldoCnt()
                decTotCnt = decTotCnt + decSalCnt
            End If
        Next intI

        decSalCxc = decSalTot
        decSalCnt = decTotCnt
        decSalDif = decSalCxc - decSalCnt

        Cursor.Current = Cursors.Default
        PBar1.Visible = False

        ' bolStatus becomes True only here, so it alone chooses the final message.
        If decSalDif <> 0 Then
            bolStatus = True
            FileOpen(1, strArch, OpenMode.Output) ' Abre archivo de salida

            strLinea = "EL SALDO TOTAL DE CUENTAS POR COBRAR NO ES IGUAL AL SALDO TOTAL EN CONTABILIDAD"
            Print(1, strLinea)
            PrintLine(1)

            strLinea = " "
            Print(1, strLinea)
            PrintLine(1)

            strLinea = "CLIENTES CUENTAS --SALDO CXC- --SALDO CNT- -DIFERENCIA-"
            Print(1, strLinea)
            PrintLine(1)

            strSalCxc = Format$(decSalCxc, "##0.00").ToString.Trim
            strSalCxc = StrDup(12 - Len(strSalCxc), " ") + strSalCxc
            strSalCnt = Format$(decSalCnt, "##0.00").ToString.Trim
            strSalCnt = StrDup(12 - Len(strSalCnt), " ") + strSalCnt
            strSalDif = Format$(decSalDif, "##0.00").ToString.Trim
            strSalDif = StrDup(12 - Len(strSalDif), " ") + strSalDif

            strLinea = ""
            ' Right-aligns the client count in 8 characters under CLIENTES: 350 gets 5 spaces. The
            ' account count is right-aligned the same way in 7 characters.
            strLinea += StrDup(8 - Len(davDoc2.Count.ToString), " ") + davDoc2.Count.ToString + " "
            strLinea += StrDup(7 - Len(lstCta.Count.ToString), " ") + lstCta.Count.ToString + " "
            strLinea += strSalCxc + " "
            strLinea += strSalCnt + " "
            strLinea += strSalDif

            Print(1, strLinea)
            PrintLine(1)

            FileClose(1)
        End If
        Catch ex As Exception
            FileClose(1)
            cnnBDCnt.Close()
            cnnBDOpe.Close()
            Throw
        End Try

        Beep()
        If bolStatus Then
            ' The message uses "#,##0.00" with thousands separators, so 12345.5 shows as
            ' "12,345.50", while the report uses "##0.00" without them.
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "El saldo total de Cuentas por Cobrar " + Format(decSalCxc, "#,##0.00") + Chr(13) + _
            "no es igual al de Contabilidad " + Format(decSalCnt, "#,##0.00") + ".", _
             "Errores en Auditoría...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "El saldo total de Cuentas por Cobrar es igual al de Contabilidad: " + Format(decSalCxc, "#,##0.00") + ".", _
             "Auditoría Ok...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        End If
        cnnBDCnt.Close()
        cnnBDCnt.Dispose()

        cnnBDOpe.Close()
        cnnBDOpe.Dispose()
    End Sub 'Aud_6

#End Region

#Region " Barra de herramientas "

    'Marca qué movimientos del año tienen su póliza en Contabilidad (Bw1)
    Private Sub AuditarCntToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuditarCntToolStripButton1.Click
        ' Exhibe_grid runs first, and the routine stops if it leaves davDoc empty. The progress
        ' bar is then sized to one step per davDoc row.
        Exhibe_grid()
        If davDoc.Count = 0 Then Exit Sub
        intMax = davDoc.Count
        Parametros_ProgressBar()
        ' Fields and buttons are disabled while Bw1 runs. Without this, a second click would call
        ' RunWorkerAsync on a busy BackgroundWorker, which raises InvalidOperationException.
        ActivarInactivar_Campos(False)
        AuditarCntToolStripButton1.Enabled = False
        ImprimirToolStripButton.Enabled = False
        btnCancelar.Visible = True
        Bw1.WorkerReportsProgress = True
        ' Cancellation and progress support are switched on before RunWorkerAsync, so the work can
        ' report progress and btnCancelar can request a stop.
        Bw1.WorkerSupportsCancellation = True
        Bw1.RunWorkerAsync()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        ' These module-level values are set before the report form is created and shown modally.
        ' When it opens, they hold this form's date range, the two combo selections and the
        ' current davDoc view.
        modFiltros = "Del " & dtpFechaIni.Value.Date.ToShortDateString & " al " & dtpFechaFin.Value.Date.ToShortDateString
        modAudCxp = cmbAudCxp.Text & "  " & cmbTip.Text
        modRep = 27  'Modulo - Reporte
        modDataView = davDoc
        Dim formReporte As New frmCxc_ImpReportes
        formReporte.ShowDialog()
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        ' The filters are reset before Procesa_grid runs, so the grid is rebuilt from the starting
        ' filters. Focus then returns to the name box.
        Inicializar_filtros()
        Procesa_grid()
        txtNombre.Focus()
    End Sub

#End Region

End Class
End Namespace
