' Computes aging figures for each document row held in davDoc and fills in client and description
' details for display. Bw1_DoWork runs on a BackgroundWorker and walks the rows, writing paid
' amount, balance, overdue status and day counts, with one client lookup and one description
' lookup per row. ProgressChanged moves the progress bar, btnCancelar requests a stop, and
' RunWorkerCompleted rebinds the grid and resets the controls. The other methods build the row
' filter from the search controls, read a group or a client, compute overall totals and load the
' client and document views. These methods share module-level connections, commands, readers and
' variables such as strCli, strFiltro and decCar, so each query string must be set before the
' method that runs it.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits Form


    ''' <summary>
    ''' Runs off the UI thread and updates the rows of davDoc in place, in view order. Compute reads
    ''' datCdx, so that table must be filled by the time the loop starts.
    ''' </summary>
    Private Sub Bw1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Bw1.DoWork

        Carga_Cdx()
        Carga_Cli()

        Try
        ' The client reader and the description reader each use their own connection, cnnBDOpeCli
        ' and cnnBDCxcCdx, because a SqlConnection without MARS allows only one open reader at a
        ' time.
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
        cnnBDOpeCli.Open()

        cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
        cnnBDCxcCdx.Open()


        ' Cancellation is checked only at the top of each row, so the current row always finishes.
        ' Rows already processed keep their new values.
        For intI = 0 To davDoc.Count - 1

            If Bw1.CancellationPending Then
                ' Setting e.Cancel is what makes RunWorkerCompleted see e.Cancelled and take the
                ' cancel branch.
                e.Cancel = True
                Exit For
            End If

            ' The row index is passed as the progress value and assigned straight to PBar1.Value,
            ' so PBar1.Maximum must be at least davDoc.Count - 1 or the assignment throws.
            Bw1.ReportProgress(intI)

            Try
                ' A missing or unconvertible key becomes "" and a bad amount becomes 0, so the row
                ' is still processed.
                strClave = davDoc(intI).Item("aCve")
            Catch ex As Exception
                strClave = ""
            End Try

            Try
                decCar = davDoc(intI).Item("aImp")
            Catch ex As Exception
                decCar = 0
            End Try

            strFiltro = "aCve = " & PreparaStr(strClave)
            Try
                ' Sums aHab over the datCdx rows with this key. With no matching rows the sum is
                ' DBNull, the conversion to decimal throws, and the catch records 0 paid.
                decAbo = datCdx.Compute("SUM(aHab)", strFiltro)
            Catch ex As Exception
                decAbo = 0
            End Try

            ' Example: aImp 1000 with payments of 250 and 150 gives decAbo 400 and decSal 600.
            decSal = decCar - decAbo
            davDoc(intI).Item("aAbo") = decAbo
            davDoc(intI).Item("aSal") = decSal

            'Determinar si el docto se vence o no
            If decSal > 0 Then
                datFecVen = davDoc(intI).Item("aVen")
                ' Aging is measured against the end date picked on the form, not the current date.
                ' Because the test is strict, a document due on that date counts as not overdue
                ' with 0 days.
                datToday = dtpFechaFin.Value.Date
                If datFecVen < datToday Then 'Se venció
                    ' Example: due 1 March with an end date of 31 March gives intDias 30, aSta 1,
                    ' aDiaVen 30 and aTotVen equal to the balance.
                    intDias = DateDiff(DateInterval.Day, datFecVen, datToday)
                    davDoc(intI).Item("aSta") = 1
                    davDoc(intI).Item("aDia") = intDias

                    ' These four columns are written inside their own Try. If the table lacks
                    ' them, the row still keeps aSta and aDia and the failure is ignored.
                    Try
                        davDoc(intI).Item("aDiaVen") = intDias
                        davDoc(intI).Item("aDiaPorVen") = 0
                        davDoc(intI).Item("aTotVen") = decSal
                        davDoc(intI).Item("aTotPorVen") = 0
                    Catch ex As Exception
                    End Try
                Else
                    ' Days remaining run from the end date to the due date. For example, due 10
                    ' April with an end date of 31 March gives 10.
                    intDias = DateDiff(DateInterval.Day, datToday, datFecVen)
                    davDoc(intI).Item("aSta") = 0
                    davDoc(intI).Item("aDia") = intDias

                    Try
                        davDoc(intI).Item("aDiaVen") = 0
                        davDoc(intI).Item("aDiaPorVen") = intDias
                        davDoc(intI).Item("aTotVen") = 0
                        davDoc(intI).Item("aTotPorVen") = decSal
                    Catch ex As Exception
                    End Try
                End If
            Else
                davDoc(intI).Item("aSta") = 0
                davDoc(intI).Item("aDia") = 0

                Try
                    davDoc(intI).Item("aDiaVen") = 0
                    davDoc(intI).Item("aDiaPorVen") = 0
                    davDoc(intI).Item("aTotVen") = 0
                    davDoc(intI).Item("aTotPorVen") = 0
                Catch ex As Exception
                End Try
            End If

            ' This read has no Try. If it fails, the whole pass ends and RunWorkerCompleted takes
            ' its error branch.
            strCveCli = davDoc(intI).Item("aCli")
            strCli = "SELECT * FROM OpeCli " & "WHERE OpeCli_Cve = " & PreparaStr(strCveCli)

            Try
                ' Clearing these before the lookup means a client that is not found gets empty
                ' values rather than the previous row's.
                strGpoCorp = ""
                strNomCom = ""

                cmdCli = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
                dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
                darCli = cmdCli.ExecuteReader

                If darCli.HasRows Then
                    If darCli.Read Then

                        Try
                            ' Columns are read by position from SELECT *, so reordering the OpeCli
                            ' columns changes what is read. A null or non-string value falls back
                            ' to "".
                            strGpoCorp = darCli.GetString(29).Trim
                        Catch ex As Exception
                            strGpoCorp = ""
                        End Try

                        Try
                            strNomCom = darCli.GetString(25).Trim
                        Catch ex As Exception
                            strNomCom = ""
                        End Try

                        bolExisteCli = True
                    End If
                End If

            Catch exc As Exception
                ' The error is shown and the loop goes on, and this row gets empty group and name.
                MessageBox.Show(exc.Message.ToString)
            Finally

                cmdCli.Dispose()
                dapCli.Dispose()
                ' Closing the reader frees cnnBDOpeCli. Otherwise the next row's ExecuteReader on
                ' the same connection fails.
                If darCli IsNot Nothing Then darCli.Close()

            End Try

            davDoc(intI).Item("aGpoCorp") = strGpoCorp
            davDoc(intI).Item("aNomCom") = strNomCom

            'Buscar Descripcion del docto en la tabla CxcCdx
            Try
                ' The description is looked up by document code together with a fixed nature value
                ' of "0".
                strCveDoc = davDoc(intI).Item("aDoc")
            Catch ex As Exception
                strCveDoc = ""
            End Try

            strCdx = "SELECT * FROM CxcCdx " & _
                        "WHERE CxcCdx_Doc = " & PreparaStr(strCveDoc) & " AND " & "CxcCdx_Nat = " & PreparaStr("0")

            Try

                strDes = ""

                cmdCdx = New SqlClient.SqlCommand(strCdx, cnnBDCxcCdx)
                dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCxcCdx)
                darCdx = cmdCdx.ExecuteReader

                If darCdx.HasRows Then
                    If darCdx.Read Then

                        Try
                            ' Column 11 of CxcCdx is read by position, with the same fallback to
                            ' "" as the client columns.
                            strDes = darCdx.GetString(11).Trim
                        Catch ex As Exception
                            strDes = ""
                        End Try

                    End If
                End If

            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString)
            Finally

                cmdCdx.Dispose()
                dapCdx.Dispose()
                If darCdx IsNot Nothing Then darCdx.Close()

            End Try

            Try
                ' Mid drops the first 14 characters, and a text of 14 characters or fewer becomes
                ' "". For example, a 20-character text keeps its last 6.
                strDes = Mid(strDes, 15)
            Catch ex As Exception
            End Try

            davDoc(intI).Item("aDes") = strDes

        Next intI

        Finally
        ' These close whether the loop ends normally, through cancellation or with an exception.
        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
        cnnBDOpeCli.Close()
        cnnBDOpeCli.Dispose()
        cnnBDCxcCdx.Close()
        cnnBDCxcCdx.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the progress bar is updated safely from the worker's reports.
    ''' </summary>
    Private Sub Bw1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bw1.ProgressChanged
        PBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' CancelAsync only sets CancellationPending, which the loop notices at the next row. The
        ' worker must allow cancellation or this call throws.
        Bw1.CancelAsync()
    End Sub

    Private Sub Bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Bw1.RunWorkerCompleted
        ' The grid is rebound in all three outcomes, so rows processed before a cancel or an error
        ' appear with their new values.
        grdDoc.DataSource = davDoc
        If e.Cancelled Then
            ' After a cancel or an error, printing stays off and Calcular stays on so the user can
            ' run the pass again. Only a completed pass enables printing and disables Calcular.
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Beep()
            MessageBox.Show("Proceso Cancelado...", "Status...")
        ElseIf e.Error IsNot Nothing Then
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Beep()
            MessageBox.Show("Ocurrió un error...", "Status...")
        Else
            ' Totals are shown only when the client view davCli has rows. The check does not look
            ' at davDoc.
            If davCli.Count > 0 Then
                Exhibe_Totales()
            End If

            ImprimirToolStripButton.Enabled = True
            CalcularToolStripButton1.Enabled = False
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Beep()
        End If

        ' Resetting to 0 prepares the bar for the next run whatever the outcome.
        PBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Every completion path passes True here, which makes the grid and all filter groups usable
    ''' again.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)
        grdDoc.Enabled = bolValor
        fraDiasRot.Enabled = bolValor
        fraFec.Enabled = bolValor
        gbOrd.Enabled = bolValor
        GroupBox2.Enabled = bolValor
        GroupBox3.Enabled = bolValor
        GroupBox4.Enabled = bolValor
        GroupBox5.Enabled = bolValor
        GroupBox6.Enabled = bolValor
        GroupBox7.Enabled = bolValor
    End Sub


    ''' <summary>
    ''' Runs the query already stored in strGpo on its own connection, which is opened and disposed
    ''' here. It shows the group name from column 1 in lblGpo and copies it to strNomGpo.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        strNomGpo = ""
        Try

            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()

            cmdGpo = New SqlClient.SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then

                    Try

                        ' If the name cannot be read as a string, the label is cleared and
                        ' bolExisteGpo stays False. A group row with a null name is therefore
                        ' reported as not existing.
                        lblGpo.Text = darGpo.GetString(1).Trim
                        bolExisteGpo = True

                    Catch ex As Exception
                        lblGpo.Text = ""
                    End Try

                    strNomGpo = lblGpo.Text
                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            If cmdGpo IsNot Nothing Then cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()

            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try

        If Not bolExisteGpo Then
            Beep()
            ' A blank message clears the error icon once a valid group is read.
            ErrorProv.SetError(txtGpo, "El grupo no existe")
        Else
            ErrorProv.SetError(txtGpo, "")
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        If chkSinFolio.Checked Then
            ' Assigning RowFilter here replaces the filter Ejecuta_Proceso just set. With the box
            ' checked, only rows with aRef not above 0 remain, while modStrFiltro still holds the
            ' full filter.
            davDoc.RowFilter = "(NOT aRef > " & PreparaStr(0) & ")"
        End If

        grdDoc.DataSource = davDoc

        Exhibe_Totales()

    End Sub

    ''' <summary>
    ''' Builds one RowFilter by joining with AND an optional name, client, group and amount
    ''' condition, the date range, which is always present, and an optional overdue condition. It
    ''' applies the result to davDoc and keeps a copy in modStrFiltro.
    ''' </summary>
    Private Sub Ejecuta_Proceso()

        ' Doubling single quotes keeps a name containing an apostrophe valid inside the RowFilter
        ' literal, and *, %, [ and ] typed by the user are bracketed so they match literally. The
        ' outer asterisks match the text anywhere in aNom.
        strFilNombre = "(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')"

        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")

        ' The start date is inclusive and the day after the end date is excluded, so the whole end
        ' day is kept. For example, 1 to 31 March becomes aFec on or after 1 March and before 1
        ' April.
        strFilFecha = "(aFec >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & _
                        " AND " & "aFec < " & PreparaStr(dtpFechaFin.Value.AddDays(1).ToShortDateString) & ")"

        strFilCli = "(aCli = " & PreparaStr(txtCli.Text.Trim) & ")"
        strFilGpo = "(aGpo = " & PreparaStr(txtGpo.Text.Trim) & ")"
        ' aSta is the flag Bw1_DoWork writes, where 1 means overdue.
        strFilSta = "(aSta = " & PreparaStr(1) & ")"

        strFilSal = ""
        ' Index 0 means no amount filter. The combo text is inserted as the comparison operator,
        ' so every other item must be a valid RowFilter operator. Text that is not a number, such
        ' as a lone "-", adds no amount filter.
        If (cmbSigno.SelectedIndex) <> 0 Then
            If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
                ' Example: with operator > and amount 1500, only rows whose balance is above 1500
                ' are kept.
                strFilSal = "(aSal " & cmbSigno.Text & PreparaStr(CDec(txtImp.Text)) & ")"
            End If
        End If

        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If

        ' The client and group conditions are added only when Val of the text is nonzero, so "0"
        ' or text that starts with letters adds nothing.
        If Val(txtCli.Text.Trim) <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilCli
            Else
                strFiltro = strFiltro & " AND " & strFilCli
            End If
        End If

        If Val(txtGpo.Text.Trim) <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilGpo
            Else
                strFiltro = strFiltro & " AND " & strFilGpo
            End If
        End If

        If strFilSal <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilSal
            Else
                strFiltro = strFiltro & " AND " & strFilSal
            End If
        End If

        If strFiltro = "" Then
            strFiltro = strFilFecha
        Else
            strFiltro = strFiltro & " AND " & strFilFecha
        End If

        ' The overdue condition compares aVen with the current date, while Bw1_DoWork measures
        ' aging against the form's end date.
        strFilFechaVen = "aVen <= " & PreparaStr(Today.ToShortDateString)

        If chkVen.Checked Then
            If strFiltro = "" Then
                strFiltro = strFilSta & " AND " & strFilFechaVen
            Else
                strFiltro = strFiltro & " AND " & strFilSta & " AND " & strFilFechaVen
            End If
        End If


        davDoc.RowFilter = strFiltro
        modStrFiltro = strFiltro

        If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
            ' The amount is reformatted only after the filter is built, so the filter uses the
            ' value as typed. For example, "1500" is shown as "1,500.00".
            txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
        End If

    End Sub

    Private Sub Inactivar_campos()
        grdDoc.Enabled = False
        NuevoToolStripButton.Enabled = False
    End Sub
    Private Sub Asigna_campos()
        ' Reads the document code and number of the davDoc row at the grid's current row index.
        ' With no current row the index is invalid and the lookup throws.
        modClaveDoc = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
        modClaveNum = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNum").ToString.Trim
    End Sub


    Private Sub Tool_tips()
        ' Chr(13) splits the tooltip into three lines.
        ToolTip1.SetToolTip(grdDoc, "Doble click en registro para insertar" & Chr(13) & _
        "Click en columna para ordenar" & Chr(13) & _
        "Aplica sólo en opción Total.")
    End Sub

    ''' <summary>
    ''' Runs the query already in strCli on cnnBDOpeCli, which must already be open because it is
    ''' not opened here. It reads the name from column 2 and the group from column 29, and also
    ''' resets intDias to 0.
    ''' </summary>
    Private Sub Leer_Cli()

        Try

            bolExisteCli = False
            strNomCli = ""
            strGpoCorp = ""
            intDias = 0

            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader

            If darCli.HasRows Then
                If darCli.Read Then

                    Try
                        strNomCli = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNomCli = ""
                    End Try

                    Try
                        strGpoCorp = darCli.GetString(29).Trim
                    Catch ex As Exception
                        strGpoCorp = ""
                    End Try

                    bolExisteCli = True
                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Computes overall figures from the views without any filter. The total balance is the sum of
    ''' aDeb minus the sum of aHab, so debits of 5000 and credits of 1200 show 3,800.00. It also
    ''' shows the counts of documents, movements and clients.
    ''' </summary>
    Private Sub Calcular_CliSalTotal()

        'Saldos generales

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        ' The opens are outside any Try, so a connection failure goes back to the caller.
        cnnBDCxcSal.Open()

        strSum = "SELECT SUM(aDeb) FROM vwCdx "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            ' SUM over no rows returns DBNull, which is turned into 0 rather than failing the
            ' conversion.
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try

        strSum = "SELECT SUM(aHab) FROM vwCdx "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decAbo = 0
            Else
                decAbo = objVal
            End If
        Catch ex As Exception
            decAbo = 0
        End Try

        decSalTot = decCar - decAbo

        strSum = "SELECT COUNT(aDoc) FROM vwDoc "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try
        ' decCar is reused here to hold a count, after the balance has already been stored in
        ' decSalTot.
        lblDoc.Text = decCar.ToString

        strSum = "SELECT COUNT(aCve) FROM vwCdx"
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try
        lblMov.Text = decCar.ToString


        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()
        ' The client count comes from the operations database, so it needs its own connection.
        strSum = "SELECT COUNT(aCve) FROM vwCli "
        cmdSum = New SqlCommand(strSum, cnnBDOpe)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                intCli = 0
            Else
                intCli = objVal
            End If
        Catch ex As Exception
            intCli = 0
        End Try
        lblTotCli.Text = intCli.ToString
        cnnBDOpe.Close()
        cnnBDOpe.Dispose()

        lblSalTot.Text = Format(decSalTot, "#,##0.00")

        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()

    End Sub

    ''' <summary>
    ''' Loads every client into tabCli and exposes it through davCli. The LEFT OUTER JOIN keeps
    ''' clients whose city has no match, with aNci null. The constant 0.00 and 0 columns create
    ''' numeric columns that start at zero.
    ''' </summary>
    Private Sub Exhibe_Cli()

        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strCli = "SELECT OpeCli_Cve AS aCli, " & _
            "OpeCli_Rfc AS aRfc, " & _
            "OpeCli_Nom AS aNom, " & _
            "OpeCli_Dom AS aDom, " & _
            "OpeCli_Col AS aCol, " & _
            "OpeCli_Ciu AS aCiu, " & _
            "OpeCiu_Ciu AS aNci, " & _
            "OpeCli_Cp AS aCp, " & _
            "OpeCli_Tel AS aTel, " & _
            "OpeCli_Fax AS aFax, " & _
            "OpeCli_Ema AS aEma, " & _
            "OpeCli_Fol AS aFol, " & _
            "OpeCli_Cur AS aCur, " & _
            "OpeCli_Gpo AS aGpo, " & _
            "OpeCli_Sel AS aSel, " & _
            "OpeCli_Tte AS aTte, " & _
            "OpeCli_Top AS aTop, " & _
            "OpeCli_Cta AS aCta, " & _
            "OpeCli_CtaNom AS aCtaNom, " & _
            "OpeCli_Ct2 AS aCt2, " & _
            "OpeCli_Ct2Nom AS aCt2Nom, " & _
            "OpeCli_Dia AS aDia, " & _
            "OpeCli_Cre AS aCre, " & _
            "0.00 AS aIni, " & _
            "0.00 AS aCar, " & _
            "0.00 AS aAbo, " & _
            "0.00 AS aSal, " & _
            "0 AS aNca, " & _
            "0 AS Nabo, " & _
            "0.00 AS aPor, " & _
            "0.00 AS aVen, " & _
            "0.00 AS a30, " & _
            "0.00 AS a60, " & _
            "0.00 AS a90, " & _
            "0.00 AS aM90, " & _
            "OpeCli_NomCom AS aNomCom, " & "0.00 AS aVenDia " & _
            "FROM OpeCli LEFT OUTER  JOIN OpeCiu ON OpeCli_Ciu = OpeCiu_Cve ORDER BY aCli"

            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpe)

            dasCli = New DataSet
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")

            If Not dasCli Is Nothing Then
                davCli = New DataView
                davCli = dasCli.Tables("tabCli").DefaultView
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

        ' Shows how many client rows davCli holds after the load.
        lblDocs.Text = Format(davCli.Count, "##0")

    End Sub

    ''' <summary>
    ''' Fills tabDoc from the query already in strDoc and binds the grid to its DataView. A failure
    ''' sets bolErr instead of showing a message, so callers must check bolErr, and the data stays
    ''' usable after the connection closes.
    ''' </summary>
    Private Sub Exhibe_grid()

        Try
            bolErr = False
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            dapDoc.SelectCommand() = New SqlClient.SqlCommand(strDoc, cnnBDCxc)

            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")

            If Not dasDoc Is Nothing Then
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView

                grdDoc.DataSource = davDoc

            End If

        Catch exp As Exception
            bolErr = True
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

    End Sub

End Class
End Namespace
