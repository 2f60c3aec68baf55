' Prints customer account statements, either for the customer under the grid cursor or for every
' row in davCli, and starts the background calculation. Before each report it fills shared fields
' (filter text, totals taken from the labels, currency, messages and mail text), then opens
' frmCxc_ImpReportes as a modal dialog. If the balance is not zero and chkEma is checked,
' Enviar_Correo runs after the dialog closes. The batch path walks the customer grid row by row
' and keeps its three connections open for the whole loop. It also rewrites an error file and
' reads the intKont and intEnv counters for a closing summary. The calculate button locks the form
' and hands the work to the Bw1 background worker.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim frmImp As frmCxc_ImpReportes
        'Imprimir, un documento ó mas
        Select Case chkImpTodo.Checked
            Case Is = False 'Denega: Todos 
                mImpTodo = "0"
            Case Is = True  'Aprueba: Todos *
                mImpTodo = "1"
        End Select
        Select Case chkPdf.Checked
            Case Is = False
                mPdf = "0"
            Case Is = True
                mPdf = "1"
        End Select
        Select Case chkEma.Checked
            Case Is = False
                mEma = "0"
            Case Is = True
                mEma = "1"
        End Select
        If chkImpTodo.Checked = False Then  'Imprimir 1
            Cursor.Current = Cursors.WaitCursor
            Exhibe_Cdx()
            ' modPeriodo carries a heading only when chkVen is checked; otherwise it is left
            ' empty.
            Select Case chkVen.Checked 'Solo Facturas vencidas
                Case Is = False
                    modPeriodo = ""
                Case Is = True
                    modPeriodo = "**  FACTURAS PENDIENTES DE PAGO  **"
            End Select

            Try
                modFiltros = ""
                ' For example, with cmbSigno on ">" and txtImp holding "1500", ",  Saldo >
                ' 1,500.00" is added after the date range. Index 0 of cmbSigno adds no balance
                ' part, and an empty txtImp is skipped because CDec cannot convert an empty
                ' string.
                modFiltros = modFiltros & "Del " & dtpFechaIni.Value.ToShortDateString & " al " & _
                dtpFechaFin.Value.ToShortDateString
                If cmbSigno.SelectedIndex <> 0 Then
                    If Len(txtImp.Text) <> 0 Then
                        modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & _
                        Format(CDec(txtImp.Text), "#,##0.00")
                    End If
                End If
                If txtGpo.Text <> "" Then
                    modFiltros = modFiltros & ",  G:" & txtGpo.Text & " " & strGpoDes.Trim
                End If
                If txtSel.Text <> "" Then
                    modFiltros = modFiltros & ",  S:" & txtSel.Text & " " & strSelDes.Trim
                End If
                If txtCli.Text <> "" Then
                    ' The operations connection is opened only around Leer_Cli, then closed and
                    ' disposed. The customer code and name are added to the filter only when
                    ' bolExisteCli is True.
                    cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                    cnnBDOpeCli.Open()
                    Call Leer_Cli()
                    cnnBDOpeCli.Close()
                    cnnBDOpeCli.Dispose()
                    If bolExisteCli = True Then
                        modFiltros = modFiltros & ",  " & txtCli.Text & " " & strNomCli.Trim
                    End If
                End If
                ' The totals are read from the label text, so those labels must already show the
                ' figures for the selected customer.
                modDecSalIni = lblIniCdx.Text
                modDecCar = lblCarCdx.Text
                modDecAbo = lblAboCdx.Text
                modDecSal = lblSalCdx.Text
                modDecVenc = lblVenCdx.Text
                mFecCorte = dtpFechaFin.Value.Date
                mFec = Format(dtpFechaFin.Value.Date, "yyyy-MM-dd").ToString
                ' The 14th character of modVecCxc picks the currency: "1" gives DOLARES, and
                ' anything else gives PESOS, including a string shorter than 14 characters, for
                ' which Mid returns an empty string.
                If Mid(modVecCxc, 14, 1) = "1" Then
                    modMoneda = "DOLARES"
                Else
                    modMoneda = "PESOS"
                End If
                modLoc = lblNomLoc.Text.Trim
                If davCdx.Count > 0 Then
                    modMsg = "" 'No hay modMsg 
                Else
                    modMsg = "***  NO TIENE MOVIMIENTOS EN ESTE PERIODO  ***"
                End If
                modRep = 22 'Reporte Cta corriente
                modDataView = davCdx
                Try
                    ' The address comes from the aEma column of the customer row under the grid
                    ' cursor. Any failure while reading it, such as a missing row, leaves it
                    ' empty.
                    strEmail1 = Me.davCli(Me.grdCli.CurrentRowIndex)("aEma").ToString.Trim
                Catch ex As Exception
                    strEmail1 = ""
                End Try
                If chkEma.Checked Then
                    mMail = "Enviado a  " & strEmail1
                Else
                    mMail = ""
                End If
                ' The security record is written before the report is shown, with strTipo "R" and
                ' a text naming the customer.
                strTipo = "R"
                strActividad = "Reporte: Estado de cuenta. " & modClaveCli & " " & modClaveNom.Trim
                Call Registra_seguridad()
                frmImp = New frmCxc_ImpReportes
                frmImp.ShowDialog()
                ' A zero balance leaves the Try after the report has been shown, so no email is
                ' sent for it.
                If modDecSal = 0 Then Exit Try
                If chkEma.Checked Then
                    ' Both counters are zeroed before sending, because a positive intKont
                    ' afterwards selects the failure message.
                    intKont = 0
                    intEnv = 0
                    frmEnviando.Show("Enviando Email...")
                    Call Enviar_Correo()
                    frmEnviando.Hide()
                    Beep()
                    If intKont > 0 Then
                        MessageBox.Show("El estado de cuenta  " & mCli & " " & mEmp & vbCr & _
                        "No fué enviado por problemas en internet...", "No autorizado...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("El estado de cuenta  " & mCli & " " & mEmp & _
                        vbCr & "Fué enviado...", "Estado de cuenta enviado...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            Catch ex As Exception
                ' Any exception on the single path ends up here, and the cursor is reset to the
                ' default after the Try.
                MessageBox.Show(ex.Message.ToString)
            End Try
            Cursor.Current = Cursors.Default
            '-----------------------------------------------------Termina Imp{.}.
        ElseIf chkImpTodo.Checked = True Then
            'Imprimir TODOS
            Respuesta = MessageBox.Show("Desea imprimir los " & davCli.Count.ToString & _
             " estados de cuenta seleccionados ?", "Confirmar!", MessageBoxButtons.YesNo, _
             MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            ' Nothing is printed unless the user answers Yes; No is the default button.
            If Respuesta = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' The loop depends on the grid cursor. It starts on row 0 and is moved to intImp +
                ' 1 after each customer, so the current row stays in step with the index being
                ' printed.
                Me.grdCli.CurrentRowIndex = 0
                ' All three connections are opened once for the whole batch and are closed only
                ' after the loop.
                cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
                cnnBDCxcCdx.Open()
                cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
                cnnBDCxcSal.Open()
                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                cnnBDOpeCli.Open()
                Select Case chkVen.Checked 'Solo Facturas vencidas
                    Case Is = False
                        modPeriodo = ""
                    Case Is = True
                        modPeriodo = "**  FACTURAS PENDIENTES DE PAGO  **"
                End Select
                mFecCorte = dtpFechaFin.Value.Date
                mFec = Format(dtpFechaFin.Value.Date, "yyyy-MM-dd").ToString
                If chkEma.Checked Then
                    frmEnviando.Show("Enviando Email...")
                End If
                intMax = davCli.Count
                Call Parametros_ProgressBar()
                ' Any earlier errorCxc.txt is deleted, and the exception raised when it does not
                ' exist is ignored. File number 1 is then opened for output and stays open until
                ' after the loop.
                strArch = strPathDocs & "\errorCxc.txt"
                Try
                    Kill(strArch)
                Catch ex As Exception
                End Try
                intKont = 0
                intEnv = 0
                FileOpen(1, strArch, OpenMode.Output)
                strMensaje = "Correos no enviados.  Error en internet"
                Call Crear_ArchivoTxt()
                For intImp = 0 To Me.davCli.Count - 1
                    ' The bar moves one step per customer, since intMax was set to davCli.Count.
                    PBar1.PerformStep()
                    Try
                        ' Inside the Try, so a customer whose movements fail is reported and
                        ' skipped, and the connections and file below are still closed.
                        Call Exhibe_Cardex()
                        Me.grdCli.UnSelect(intImp)
                        modFiltros = ""
                        modFiltros = modFiltros & "Del " & dtpFechaIni.Value.ToShortDateString & _
                        " al " & dtpFechaFin.Value.ToShortDateString
                        If cmbSigno.SelectedIndex <> 0 Then
                            If Len(txtImp.Text) <> 0 Then
                                modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & _
                                Format(CDec(txtImp.Text), "#,##0.00")
                            End If
                        End If
                        If txtGpo.Text <> "" Then
                            modFiltros = modFiltros & ",  G:" & txtGpo.Text & " " & strGpoDes.Trim
                        End If
                        If txtSel.Text <> "" Then
                            modFiltros = modFiltros & ",  S:" & txtSel.Text & " " & strSelDes.Trim
                        End If
                        If txtCli.Text <> "" Then
                            ' If the operations connection is no longer open, it is reopened just
                            ' for Leer_Cli and closed again. Otherwise the connection opened
                            ' before the loop is reused.
                            If cnnBDOpeCli.State <> ConnectionState.Open Then
                                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                                cnnBDOpeCli.Open()
                                Call Leer_Cli()
                                cnnBDOpeCli.Close()
                                cnnBDOpeCli.Dispose()
                            Else
                                Call Leer_Cli()
                            End If
                            If bolExisteCli = True Then
                                modFiltros = modFiltros & ",  " & txtCli.Text & " " & _
                                strNomCli.Trim
                            End If
                        End If
                        modDecSalIni = lblIniCdx.Text
                        modDecCar = lblCarCdx.Text
                        modDecAbo = lblAboCdx.Text
                        modDecSal = lblSalCdx.Text
                        modDecVenc = lblVenCdx.Text
                        If Mid(modVecCxc, 14, 1) = "1" Then
                            modMoneda = "DOLARES"
                        Else
                            modMoneda = "PESOS"
                        End If
                        ' In the batch, a zero balance skips the customer before the report opens,
                        ' so that customer gets neither report nor email.
                        If modDecSal = 0 Then Exit Try
                        modLoc = lblNomLoc.Text.Trim
                        If davCdx.Count > 0 Then
                            modMsg = "" 'No hay modMsg 
                        Else
                            modMsg = "***  NO TIENE MOVIMIENTOS EN ESTE PERIODO  ***"
                        End If

                        modRep = 22 'Reporte Cta corriente
                        modDataView = davCdx
                        Try
                            strEmail1 = Me.davCli(Me.grdCli.CurrentRowIndex) _
                            ("aEma").ToString.Trim
                        Catch ex As Exception
                            strEmail1 = ""
                        End Try
                        If chkEma.Checked Then
                            mMail = "Enviado a  " & strEmail1
                        Else
                            mMail = ""
                        End If
                        frmImp = New frmCxc_ImpReportes
                        frmImp.ShowDialog()
                        If modDecSal = 0 Then Exit Try
                        If chkEma.Checked Then
                            Call Enviar_Correo()
                        End If
                    Catch ex As Exception
                        ' An exception for one customer is shown as a message, and the loop still
                        ' moves the cursor and goes on with the next row.
                        MessageBox.Show(ex.Message.ToString)
                    End Try
                    Me.grdCli.CurrentRowIndex = intImp + 1
                Next
                ' File number 1 is closed only after every row has been handled. The grid's
                ' current row is shown again if there is one.
                FileClose(1)
                PBar1.Visible = False
                If chkEma.Checked Then
                    frmEnviando.Hide()
                End If
                If Me.grdCli.CurrentRowIndex <> -1 Then
                    Call Exhibe_Cardex()
                End If
                cnnBDCxcCdx.Close()
                cnnBDCxcCdx.Dispose()
                cnnBDCxcSal.Close()
                cnnBDCxcSal.Dispose()
                cnnBDOpeCli.Close()
                cnnBDOpeCli.Dispose()
                strTipo = "R"
                ' The batch writes one security record with the number of customers, not one per
                ' statement.
                strActividad = "Reporte: " & davCli.Count.ToString & " estados de cuenta."
                Call Registra_seguridad()
                Cursor.Current = Cursors.Default
                Beep()
                ' When any sending failed, only the failure count is shown and Exhibe_Errores is
                ' called. Otherwise intEnv is reported against the number of customers requested.
                If intKont > 0 Then
                    MessageBox.Show("" & intKont.ToString & _
                     " facturas no fueron enviadas. " & vbCr, "No autorizado...", _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exhibe_Errores()
                Else
                    MessageBox.Show("" & intEnv.ToString & " facturas fueron enviadas, de " & _
                    Me.davCli.Count.ToString & " solicitadas." & vbCr, "Facturas enviadas...", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If  'Fin de IMPRIMIR TODOS *** 
    End Sub

    Private Sub CalcularToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcularToolStripButton1.Click
        ' The progress bar is sized to the customer count before the worker starts.
        intMax = davCli.Count
        Call Parametros_ProgressBar()
        Me.CalcularToolStripButton1.Enabled = False
        ' The button and the fields are disabled so that a second run cannot start while Bw1 is
        ' working. btnCancelar is shown because the worker is set to accept cancellation.
        Call ActivarInactivar_Campos(False)
        ' The grid lets go of davCli until the worker ends, so the rows it writes do not reach the
        ' grid from the worker thread.
        grdCli.DataSource = Nothing
        btnCancelar.Visible = True
        Bw1.WorkerReportsProgress = True
        Bw1.WorkerSupportsCancellation = True
        Bw1.RunWorkerAsync()
    End Sub

End Class
End Namespace
