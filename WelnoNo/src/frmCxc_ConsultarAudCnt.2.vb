' Lets the user browse receivable movements in a grid, narrow them by name, audit mark, nature and
' date, and audit each movement against the accounting database's policy catalog. Load builds an
' empty grid from vwCdx's layout and sets date limits from CxcCdx. It closes the form when the
' accounting link is off. Every filter change rebuilds the DataView RowFilter in Ejecuta_Proceso
' and recomputes totals in Exhibe_Totales. The audit runs on BackgroundWorker Bw1: it looks up
' each row's aPol in CntPol and marks aCnt with "1" or "0" on the UI thread, then the completion
' handler switches the filter to the unmatched rows.
Imports System.Data.sqlclient
Namespace WelnoNo
Partial Public Class frmCxc_ConsultarAudCnt
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    Private Sub frmCxc_ConsultarAudCnt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PROCESSOR_ARCHITECTURE picks which Program Files folder strPF holds; Exhibe_ArchivoTxt
        ' later builds the notepad path from it.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        modClaveDoc = ""
        ' Inicializar_filtros sets the combos and dates. bLoad is cleared after it, and the filter
        ' handlers refilter only while bLoad is False.
        Inicializar_filtros()
        bLoad = False
        ' Exhibe_grid2 creates davDoc, which Ejecuta_Proceso and Exhibe_Totales need, so it must
        ' exist before any filter change can refilter.
        Exhibe_grid2()
        Calcular_CliSalTotal()
        modClaveCli = 0
        Tool_tips()
        modStrSort = ""
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
        ImprimirToolStripButton.Enabled = False
        ' Conexion_a_Contabilidad sets staCnx to "0" when the accounting test fails or is switched
        ' off in modVecCxc; the comparison below then closes the form.
        Conexion_a_Contabilidad()
        If staCnx = 0 Then
            Me.Close()
        End If
        ''*****************************************************
        ''subrutina para forma responsiva
        Dim forma As New claseResizeForm
        forma.ResizeForm(Me, mWidht, mHeight)
        mGrd = Me.grdDoc
        forma.ResizeGrid()
        Me.CenterToScreen()
        Dim objLogo As New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        ' A missing logo or icon is ignored, so loading goes on without it.
        Try
            Me.PicLogo.Image = objLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = objLogo.clase_icon
        Catch ex As Exception
        End Try
        ''*****************************************************
        Me.txtNombre.Focus()
    End Sub
#End Region
    '****************************************************************
    '**********    Inicio Programa  Indices  ************************
    '****************************************************************
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        ' Every filter control funnels into Procesa_grid, which rebuilds the RowFilter from all
        ' controls at once, so the order of changes does not matter.
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
    Private Sub cmbAudCxp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAudCxp.SelectedIndexChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
    Private Sub cmbTip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTip.SelectedIndexChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub
    Private Sub grdDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.Click, grdDoc.CurrentCellChanged
        ' CurrentRowIndex is -1 when the view has no rows. This also handles CurrentCellChanged,
        ' so moving the current row from code lands here too.
        If grdDoc.CurrentRowIndex <> -1 Then
            Asigna_campos()
            grdDoc.Select(grdDoc.CurrentRowIndex)
        End If
    End Sub
    Private Sub grdDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.DoubleClick, InsertarToolStripButton.Click
        ' Also handles the Insert button. Asigna_campos copies the chosen row's values before
        ' Close, so they remain in the mod fields after the form is gone.
        If Me.grdDoc.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub
#Region " Procesamiento de Bw1 "
    Private Sub Bw1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Bw1.DoWork
        ' With no visible rows the worker returns at once without opening cnnBDCntPol, and the
        ' completion handler then skips Exhibe_Totales.
        If davDoc.Count = 0 Then
            Exit Sub
        End If
        ' One connection stays open for the whole loop; Leer_PolCnt reuses it for each lookup and
        ' closes its reader so the next command can run.
        cnnBDCntPol.ConnectionString = modstrcnnBDCnt
        cnnBDCntPol.Open()
        intErr = 0
        ' The loop bound is the filtered view's count, while each row is read from tabDoc at the
        ' same position.
        For intI = 0 To davDoc.Count - 1
            ' Cancellation is checked once per row, so a cancel takes effect before the next
            ' lookup and leaves earlier marks in place.
            If Bw1.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            ' The row index is sent as the progress value. Bw1_ProgressChanged puts it straight
            ' into PBar1.Value, so PBar1.Maximum (intMax, from Parametros_ProgressBar) must be at
            ' least the last index.
            Bw1.ReportProgress(intI)
            Try
                dr1 = dasDoc.Tables("tabDoc").Rows(intI)
                Try
                    Try
                        ' A null or missing aPol becomes an empty key, which counts as no policy
                        ' without querying.
                        strCvePol = dr1("aPol").Trim()
                    Catch ex As Exception
                        strCvePol = ""
                    End Try
                    If Len(strCvePol) > 0 Then
                        Leer_PolCnt()
                    Else
                        bolExistePol = False
                    End If
                    If bolExistePol = True Then
                        ' Marks go through Invoke because the DataRow belongs to the grid's table
                        ' on the UI thread. "1" means a policy was found and "0" that none was,
                        ' which is what the audit filter in Ejecuta_Proceso selects.
                        Me.Invoke(New MarcarCntDelegate(AddressOf Marcar_Cnt), dr1, "1")
                    Else
                        ' intErr counts rows without a policy or whose check threw; the completion
                        ' message reports it.
                        intErr = intErr + 1
                        Me.Invoke(New MarcarCntDelegate(AddressOf Marcar_Cnt), dr1, "0")
                    End If
                Catch ex As Exception
                    intErr = intErr + 1
                    Me.Invoke(New MarcarCntDelegate(AddressOf Marcar_Cnt), dr1, "0")
                End Try
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Next
        cnnBDCntPol.Close()
        cnnBDCntPol.Dispose()
    End Sub
    Private Sub Bw1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bw1.ProgressChanged
        ' ProgressPercentage here carries a row index, not a percentage.
        Me.PBar1.Value = e.ProgressPercentage
    End Sub
#End Region
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Only requests a stop. Bw1 must support cancellation; DoWork sees the request at its next
        ' row, and RunWorkerCompleted then runs the cancelled branch.
        Bw1.CancelAsync()
    End Sub
    Private Sub Bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Bw1.RunWorkerCompleted
        ' Only a cancel or an error re-enables the audit button. After a completed run it stays disabled.
        If e.Cancelled Then
            Me.ImprimirToolStripButton.Enabled = False
            Me.AuditarCntToolStripButton1.Enabled = True
            Me.ActivarInactivar_Campos(True)
            Me.btnCancelar.Visible = False
            Me.PBar1.Visible = False
            Beep()
            MessageBox.Show("Proceso Cancelado...", "Status...")
        ElseIf e.Error IsNot Nothing Then
            Me.AuditarCntToolStripButton1.Enabled = True
            Me.ActivarInactivar_Campos(True)
            Me.btnCancelar.Visible = False
            Me.PBar1.Visible = False
            Beep()
            MessageBox.Show("Ocurrió un error...", "Status...")
        Else
            ' Totals are only refreshed when rows remain in the view.
            If davDoc.Count > 0 Then
                Exhibe_Totales()
            End If
            Me.ImprimirToolStripButton.Enabled = True
            Me.AuditarCntToolStripButton1.Enabled = False
            Me.ActivarInactivar_Campos(True)
            Me.btnCancelar.Visible = False
            Me.PBar1.Visible = False
            ' Index 2 filters aCnt = '0', so the grid then shows only movements without a policy.
            ' These assignments raise the combo handlers, which refilter.
            Me.cmbAudCxp.SelectedIndex = 2
            Me.cmbTip.SelectedIndex = 0
            Beep()
            If intErr > 0 Then
                MessageBox.Show("Se encontraron " + intErr.ToString + " movimientos, que" + vbCr + _
                                "no tienen póliza registrada en contabilidad.", "Movimientos sin póliza...", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' With no errors the message cites intMax as the number of movements checked.
                MessageBox.Show("Todos los " + intMax.ToString + " movimientos registrados, " + vbCr + _
                                "si tienen póliza en contabilidad.", "Auditoría OK...", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Me.txtNombre.Focus()
        End If
        ' Reset in every branch so the next run starts the bar at zero.
        PBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Called with True in each completion branch to give back the grid and the filter groups.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)
        grdDoc.Enabled = bolValor
        fraFec.Enabled = bolValor
        GroupBox2.Enabled = bolValor
        GroupBox3.Enabled = bolValor
        GroupBox7.Enabled = bolValor
    End Sub
    Private Delegate Sub MarcarCntDelegate(ByVal drFila As DataRow, ByVal strValor As String)
    ''' <summary>
    ''' Runs on the UI thread through MarcarCntDelegate; writing the column updates the bound grid.
    ''' </summary>
    Private Sub Marcar_Cnt(ByVal drFila As DataRow, ByVal strValor As String)
        drFila("aCnt") = strValor
    End Sub
    Private Sub Leer_PolCnt()
        'catalogo de polizas
        Try
            bolExistePol = False
            ' PreparaStr quotes the key and doubles its single quotes. Bw1_DoWork calls this only
            ' with a non-empty key.
            strPol = "SELECT * FROM CntPol WHERE CntPol_Clave = " + PreparaStr(strCvePol)
            cmdPol = New SqlCommand(strPol, cnnBDCntPol)
            dapPol.SelectCommand = New SqlCommand(strPol, cnnBDCntPol)
            ' Runs on cnnBDCntPol, opened by Bw1_DoWork. The query only decides existence, so
            ' reading the first row is enough.
            darPol = cmdPol.ExecuteReader()
            If darPol.HasRows Then
                If darPol.Read() Then
                    bolExistePol = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdPol.Dispose()
            dapPol.Dispose()
            ' The reader must be closed before the next lookup on the same connection.
            If darPol IsNot Nothing Then darPol.Close()
        End Try
    End Sub
    Private Sub Procesa_grid()
        ' Filter first, then rebind and recount, so the totals cover exactly the rows the grid
        ' shows.
        Ejecuta_Proceso()
        grdDoc.DataSource = davDoc
        Exhibe_Totales()
    End Sub
    Private Sub Ejecuta_Proceso()
        ' Combo index 0 means no filter, 1 selects "1" and 2 selects "0", matching the marks
        ' Marcar_Cnt writes to aCnt and the aNat values.
        Select Case cmbAudCxp.SelectedIndex
            Case 0
                strAudCxp = ""
            Case 1
                strAudCxp = "1"
            Case 2
                strAudCxp = "0"
        End Select
        Select Case cmbTip.SelectedIndex
            Case 0
                strTip = ""
            Case 1
                strTip = "1"
            Case 2
                strTip = "0"
        End Select
        ' This is DataView filter syntax, where * is the LIKE wildcard. Single quotes are doubled
        ' so a name such as O'Neil does not break the expression, and *, %, [ and ] typed by the
        ' user are bracketed so they match literally.
        strFilNombre = "(aNom LIKE '*" + System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") + "*')"
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")
        strFilAudCxp = "(aCnt = " + PreparaStr(strAudCxp) + ")"
        strFilTip = "(aNat = " + PreparaStr(strTip) + ")"
        ' The date filter is always applied. The end bound is the day after dtpFechaFin, compared
        ' exclusively, so movements on the end date itself are included.
        strFilFecha = "(aFec >= " + PreparaStr(dtpFechaIni.Value.ToShortDateString) + " AND aFec < " + PreparaStr(dtpFechaFin.Value.AddDays(1).ToShortDateString) + ")"
        strFilSal = ""
        strFiltro = ""
        ' Each non-empty condition is appended with AND. For example, name ROS with audit index 2
        ' gives (aNom LIKE '*ROS*') AND (aCnt = '0') AND (aFec >= ... AND aFec < ...).
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If
        If strAudCxp <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilAudCxp
            Else
                strFiltro = strFiltro + " AND " + strFilAudCxp
            End If
        End If
        If strTip <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilTip
            Else
                strFiltro = strFiltro + " AND " + strFilTip
            End If
        End If
        If strFiltro = "" Then
            strFiltro = strFilFecha
        Else
            strFiltro = strFiltro + " AND " + strFilFecha
        End If
        davDoc.RowFilter = strFiltro
        ' modStrFiltro keeps the filter in effect for use outside this method.
        modStrFiltro = strFiltro
    End Sub
    Private Sub Inactivar_campos()
        grdDoc.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub
    Private Sub Asigna_campos()
        ' Reads the current grid row through davDoc, so the index refers to the filtered, sorted
        ' view rather than the table.
        modClaveDoc = davDoc(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
        modClaveNum = davDoc(grdDoc.CurrentRowIndex).Item("aNum").ToString.Trim
        modClaveCli = davDoc(grdDoc.CurrentRowIndex).Item("aCli").ToString.Trim
        modClaveNom = davDoc(grdDoc.CurrentRowIndex).Item("aNom").ToString.Trim
        ' aHab is taken without ToString, so it is assigned as the column holds it.
        modClaveAbo = davDoc(grdDoc.CurrentRowIndex).Item("aHab")
    End Sub
    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdDoc, "Doble click en registro para insertar" + vbCr + "Click en columna para ordenar")
    End Sub
    Private Sub Exhibe_grid2()
        Try
            ' The connection is closed right after filling, so the grid works on the loaded
            ' DataSet without a live connection.
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            ' This query uses a fixed key only to get vwCdx's columns so
            ' the grid has a layout.
            strDoc = "SELECT * FROM vwCdx WHERE aCve = " + PreparaStr("00000000") 'Ajustar solo para informacion de campos
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            If dasDoc Is Nothing = False Then
                davDoc = New DataView
                ' The table's DefaultView becomes davDoc, so later RowFilter changes act on this
                ' view.
                davDoc = dasDoc.Tables("tabDoc").DefaultView
                grdDoc.DataSource = davDoc
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    Private Sub Exhibe_grid()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            ' The range covers modAno: from 1 January to today in the current year, or to 31
            ' December for a past year.
            If Today.Year = modAno Then
                datFec1 = DateSerial(modAno, "01", "01")
                datFec2 = Today.Date
            Else
                datFec1 = DateSerial(modAno, "01", "01")
                datFec2 = DateSerial(modAno, "12", "31")
            End If
            strFecha1 = Format(datFec1.Date, "yyyyMMdd")
            ' The bound is the day after the end, compared exclusively as yyyyMMdd. For a past
            ' year it is 1 Jan of the next year.
            strFecha2 = Format(datFec2.Date.AddDays(1), "yyyyMMdd")
            strFilFecha = "(CxcCdx.CxcCdx_Fec >= " + PreparaStr(strFecha1) + _
                " AND CxcCdx.CxcCdx_Fec < " + PreparaStr(strFecha2) + ")"
            ' Columns are aliased to the short names used by the filters, the totals and
            ' Asigna_campos. aSta is a constant 0 and aCnt starts as '-', so before an audit no
            ' row matches the "1" or "0" audit filters, and the INNER JOIN keeps only movements
            ' whose type exists in CxcTip.
            strDoc = "SELECT CxcCdx.CxcCdx_Con AS aCon, " + _
                "CxcCdx.CxcCdx_Cve AS aCve, " + _
                "CxcCdx.CxcCdx_Doc AS aDoc, " + _
                "CxcCdx.CxcCdx_Num AS aNum, " + _
                "CxcCdx.CxcCdx_Cli AS aCli, " + _
                "CxcCdx.CxcCdx_Nom AS aNom, " + _
                "CxcCdx.CxcCdx_Nat AS aNat, " + _
                "CxcCdx.CxcCdx_Deb AS aDeb, " + _
                "CxcCdx.CxcCdx_Hab AS aHab, " + _
                "CxcCdx.CxcCdx_Fec AS aFec, " + _
                "CxcCdx.CxcCdx_Ven AS aVen, " + _
                "CxcCdx.CxcCdx_Des AS aDes, " + _
                "CxcCdx.CxcCdx_Tca AS aTca, " + _
                "CxcCdx.CxcCdx_Tip AS aTip, " + _
                "CxcTip.CxcTip_Des AS aDti, " + _
                "0 AS aSta, " + _
                "CxcCdx.CxcCdx_Pol AS aPol, " + _
                "CxcCdx.CxcCdx_Ban AS aBan, " + _
                "'-' AS aCnt FROM CxcCdx INNER JOIN CxcTip ON CxcCdx.CxcCdx_Tip = CxcTip.CxcTip_Tip WHERE " + strFilFecha
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            If dasDoc Is Nothing = False Then
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView
                grdDoc.DataSource = davDoc
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    Private Sub Exhibe_Totales()
        decTotDeb = 0
        decTotHab = 0
        decTotSal = 0
        If davDoc.Count > 0 Then
            ' The sum walks the grid rather than the view. CurrentRowIndex starts at 0 and
            ' advances one row per pass, reading aDeb and aHab of the current row and skipping
            ' DBNull.
            grdDoc.CurrentRowIndex = 0
        End If
        For intI = 0 To davDoc.Count - 1
            If Not IsDBNull(davDoc(grdDoc.CurrentRowIndex).Item("aDeb")) Then decTotDeb = decTotDeb + davDoc(grdDoc.CurrentRowIndex).Item("aDeb")
            If Not IsDBNull(davDoc(grdDoc.CurrentRowIndex).Item("aHab")) Then decTotHab = decTotHab + davDoc(grdDoc.CurrentRowIndex).Item("aHab")
            ' Each move of CurrentRowIndex raises CurrentCellChanged, so grdDoc_Click runs
            ' Asigna_campos and selects that row; UnSelect clears the previous highlight before
            ' moving.
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            grdDoc.CurrentRowIndex = intI + 1
        Next
        ' Balance is debit minus credit, e.g. 1,500.00 charged and 400.00 paid gives 1,100.00.
        ' With no rows the labels show zero.
        decTotSal = decTotDeb - decTotHab
        decTotSal = decTotDeb - decTotHab
        ' The count comes from the view, so it reflects the active filter.
        lblDocs.Text = Format(davDoc.Count, "##0")
        lblCar.Text = Format(decTotDeb, "#,##0.00")
        lblAbo.Text = Format(decTotHab, "#,##0.00")
        lblSal.Text = Format(decTotSal, "#,##0.00")
        If davDoc.Count > 0 Then
            ' Returning to the first row leaves it current, and through grdDoc_Click its values
            ' end up in the mod fields.
            grdDoc.CurrentRowIndex = 0
        End If
    End Sub
    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
        cmbTip.SelectedIndex = 0
        cmbAudCxp.SelectedIndex = 0
        ' Limite_Fechas runs last and sets both pickers and their limits.
        cmbAud.SelectedIndex = 4
        Limite_Fechas()
    End Sub
    ''' <summary>
    ''' Returns a quoted literal for SQL and filters. A blank or whitespace value gives NULL;
    ''' otherwise single quotes are doubled and the value is trimmed and wrapped, e.g. " O'Neil "
    ''' becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function
    Private Sub Limite_Fechas()
        Try
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()

            ' The earliest and latest movement dates seed the pickers. If a scalar can't be
            ' assigned, such as NULL from an empty table, today is used instead.
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                dtpFechaIni.Value = cmdFec.ExecuteScalar()
                datFecha1 = dtpFechaIni.Value
            Catch ex As Exception
                dtpFechaIni.Value = Today.Date
                datFecha1 = Today.Date
            End Try
            strFec = "SELECT MAX(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                dtpFechaFin.Value = cmdFec.ExecuteScalar()
                datFecha2 = dtpFechaFin.Value
            Catch ex As Exception
                dtpFechaFin.Value = Today.Date
                datFecha2 = Today.Date
            End Try
            ' The start picker is limited to the range from the earliest date to today; the end
            ' picker may not go before the start value.
            dtpFechaIni.MinDate = dtpFechaIni.Value
            dtpFechaIni.MaxDate = Today.Date
            dtpFechaFin.MinDate = dtpFechaIni.Value
            dtpFechaFin.MaxDate = Today.Date
        Catch ex As Exception
        Finally
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try
    End Sub
    Private Sub Conexion_a_Contabilidad()
        ' A non-empty result is the error text from the connection attempt.
        If PruebaConexion_BDCnt() <> "" Then
            MessageBox.Show("Interfase a Contabilidad Inactivada." + vbCr + _
                            "Sin conexión a la Base de Datos.", _
                            "No hay conexión a Contabilidad", MessageBoxButtons.OK, MessageBoxIcon.Error)
            staCnx = "0"
            modIntCnx = 0
        Else
            staCnx = "1"
            modIntCnx = 1
        End If
        ' The first character of modVecCxc turns the interface off even when the connection works;
        ' modIntCnx still reflects only the connection test.
        If Mid(modVecCxc, 1, 1) = "0" Then
            MessageBox.Show("Interfase a Contabilidad Inactivada." + vbCr + _
                            "La conexión a la Base de Datos está " + vbCr + _
                            "inactivada en forma manual." + vbCr + _
                            "Opción en parámetros.", _
                            "No hay conexión a Contabilidad", MessageBoxButtons.OK, MessageBoxIcon.Error)
            staCnx = "0"
        End If
        modStaCnx = staCnx
    End Sub
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        'intenta conectar con Contabilidad
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                PruebaConexion_BDCnt = ""
            Catch ex As Exception
                PruebaConexion_BDCnt = ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else : PruebaConexion_BDCnt = ""
        End If
    End Function

#Region " Procesamiento Barra"
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        ' Maximum is intMax, so the row indexes reported by Bw1 must not exceed it.
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub
#End Region
    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click, AuditarCxcToolStripButton1.Click
        ' Toggles the audit frame; the AuditarCxc toolbar button does the same.
        If fraAud.Visible = False Then
            fraAud.Visible = True
        Else
            fraAud.Visible = False
        End If
    End Sub
    Private Sub btnAud1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnAud2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnAud3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Cargar_Docs()
        Try
            cnnBDCxc2.ConnectionString = modstrcnnBDCxc
            cnnBDCxc2.Open()
            ' strDoc2 must hold the query before this is called; the connection is closed once the
            ' DataSet is filled.
            dapDoc2.SelectCommand = New SqlCommand(strDoc2, cnnBDCxc2)
            dasDoc2 = New DataSet
            dapDoc2.Fill(dasDoc2, "tabDoc2")
            datDoc2 = dasDoc2.Tables("tabDoc2")
            If dasDoc2 Is Nothing = False Then
                davDoc2 = New DataView
                davDoc2 = dasDoc2.Tables("tabDoc2").DefaultView
                grdDoc2.DataSource = davDoc2
                ' La rejilla oculta recorre sus renglones con CurrentRowIndex; Mono no lo acepta sin su ventana,
                ' que a un control oculto sólo le da al pedir su Handle.
                Dim hndGrd As IntPtr = grdDoc2.Handle
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc2.Dispose()
            dasDoc2.Dispose()
            cnnBDCxc2.Close()
            cnnBDCxc2.Dispose()
        End Try
    End Sub
    Private Sub Exhibe_ArchivoTxt()
        Try
            proProc = New Process()
            ' The path is strPF, then strDirUti, then the program name; strArch is passed as its
            ' argument.
            proProc.StartInfo.FileName = strPF + strDirUti + "\notepad.exe"
            proProc.StartInfo.Arguments = strArch
            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proProc.Start()
            ' WaitForExit blocks the calling thread until the editor closes.
            proProc.WaitForExit()
            proProc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    Private Sub btnAud4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Leer_Cli()
        'catalogo de clientes
        Try
            bolExisteCli = False
            strCta = ""
            strNomCli = ""
            ' Uses cnnBDOpe as it stands, so it must already be open, and strCveCli must be set
            ' first.
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " + PreparaStr(strCveCli)
            cmdCli = New SqlCommand(strCli, cnnBDOpe)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows Then
                If darCli.Read() Then
                    Try
                        ' Columns are read by position: 2 for the name and 16 for the account.
                        ' GetString throws on NULL or a non-string column, which leaves the value
                        ' empty.
                        strNomCli = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNomCli = ""
                    End Try
                    Try
                        strCta = darCli.GetString(16).Trim
                    Catch ex As Exception
                        strCta = ""
                    End Try
                    ' bolExisteCli is True only when a row was read; strNomCli and strCta stay
                    ' empty otherwise.
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
        End Try
    End Sub
End Class
End Namespace
