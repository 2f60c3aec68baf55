' Loads lookup data into DataViews, totals the document grid, sets filter defaults and date
' limits, edits a document's reference and fills in missing client names, all through form-level
' connection, adapter, dataset and string fields. Most loaders share one pattern: set a connection
' string from a module value, open, fill a DataSet into a named table, keep its DefaultView, then
' dispose the adapter and dataset and close the connection. Helpers take their input from shared
' fields rather than parameters. Callers set strDatos, strCli or strGpo before calling
' Actualiza_datos, Leer_Cli or Leer_Gpo, then read fields such as strGpoCorp, strNomGpo or
' bolExisteGpo afterwards. Totals, group loading and name checks walk davDoc by index, so they
' only see rows its current RowFilter leaves visible.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' Builds an empty view with a fixed schema: Tip, Des, twelve decimal columns Ene through Dic
    ''' and Anu. The SELECT has no FROM, so it returns exactly one literal row that only serves to
    ''' type the columns.
    ''' </summary>
    Private Sub Exhibe_InfAnu()
        Try

            '*** Abre base para obtener los datos
            cnnBDCxcInfAnu.ConnectionString = modstrcnnBDCxc
            cnnBDCxcInfAnu.Open()

            '*** Prepara la matriz
            strInfAnu = "SELECT 0 AS Tip, '-' AS Des, 0.00 AS Ene, 0.00 AS Feb, 0.00 AS Mar, 0.00 AS Abr, 0.00 AS May, 0.00 AS Jun, 0.00 AS Jul, 0.00 AS Ago, 0.00 AS Sep, 0.00 AS Oct, 0.00 AS Nov, 0.00 AS Dic, 0.00 AS Anu"
            dapInfAnu.SelectCommand = New SqlCommand(strInfAnu, cnnBDCxcInfAnu)

            '*** Obtiene los datos
            dasInfAnu = New DataSet
            ' Fill creates table "tabInfAnu" with column types taken from the literals (integer
            ' Tip, string Des, decimal amounts).
            dapInfAnu.Fill(dasInfAnu, "tabInfAnu")
            datInfAnu = dasInfAnu.Tables("tabInfAnu")

            '*** Crea la vista
            If dasInfAnu IsNot Nothing Then
                davInfAnu = New DataView
                davInfAnu = dasInfAnu.Tables("tabInfAnu").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The dataset is disposed here, yet davInfAnu is still used afterwards in the second
            ' Try to remove the row.
            dapInfAnu.Dispose()
            dasInfAnu.Dispose()
            cnnBDCxcInfAnu.Close()
            cnnBDCxcInfAnu.Dispose()
        End Try

        Try
            ' Drops the single placeholder row so the view keeps the columns with zero rows; any
            ' error here, for example when loading failed above, is ignored.
            davInfAnu.Delete(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sums the charge, credit and balance columns over the visible davDoc rows and clears the grid
    ''' selection of each row; every row needs values CDec can convert in aImp, aAbo and aSal.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDeb = 0
        decTotHab = 0
        decTotSal = 0
        For intI = 0 To davDoc.Count - 1
            decTotDeb = decTotDeb + CDec(davDoc(intI).Item("aImp"))
            decTotHab = decTotHab + CDec(davDoc(intI).Item("aAbo"))
            decTotSal = decTotSal + CDec(davDoc(intI).Item("aSal"))
            grdDoc.UnSelect(intI)
        Next

        ' With no rows the labels show zero figures.
        If davDoc.Count > 0 Then
            ' The balance is recomputed from the two totals, so the summed aSal is discarded: rows
            ' with aImp 1,000 and 300 and aAbo 200 and 0 give charges 1,300, credits 200 and
            ' balance 1,100.
            decTotSal = decTotDeb - decTotHab
            lblDocs.Text = Format(davDoc.Count, "##0")
            lblCar.Text = Format(decTotDeb, "#,##0.00")
            ' CalcularToolStripButton1 is disabled when chkInfAnu is checked; then mPagNoApl
            ' counts as extra credit, so with 100 the example above shows credits 300 and balance
            ' 1,000.
            If CalcularToolStripButton1.Enabled = False Then
                decTotHab = decTotHab + mPagNoApl
                decTotSal = decTotDeb - decTotHab
            End If
            lblAbo.Text = Format(decTotHab, "#,##0.00")
            lblSal.Text = Format(decTotSal, "#,##0.00")
        Else
            lblDocs.Text = Format(0, "##0")
            lblCar.Text = Format(0, "#,##0.00")
            lblAbo.Text = Format(0, "#,##0.00")
            lblSal.Text = Format(0, "#,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Resets the filter controls to their defaults: the fourth cmbRep entry, sign and amount from
    ''' module values. It ends with Limite_Fechas, which queries the database for the date range.
    ''' </summary>
    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
        txtCli.Text = ""
        txtGpo.Text = ""
        lblGpo.Text = ""
        txtCorp.Text = ""
        cmbRep.SelectedIndex = 3
        cmbSigno.SelectedIndex = modintSigno
        txtImp.Text = moddecImp
        chkVen.Checked = False
        Limite_Fechas()
    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal: a blank or all-space value gives unquoted NULL; otherwise
    ''' single quotes are doubled and the trimmed text is quoted, so "ab'c " becomes 'ab''c'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' Sets both date pickers from CxcCdx: the start is the earliest CxcCdx_Fec and the end is
    ''' bounded by the year in modAno.
    ''' </summary>
    Private Sub Limite_Fechas()
        '*** Obtiene el rango de fechas
        Try
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()

            '** Asigna fecha mínima
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)

            Try
                ' An empty table returns DBNull, which CDate cannot convert, so the start falls
                ' back to today.
                dtpFechaIni.Value = CDate(cmdFec.ExecuteScalar())
            Catch ex As Exception
                dtpFechaIni.Value = Today
            End Try

            '** Asigna fecha máxima
            strFec = "SELECT MAX(CxcCdx_Ven) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)

            Try
                dtpFechaFin.Value = CDate(cmdFec.ExecuteScalar())
            Catch ex As Exception
                dtpFechaFin.Value = Today
            End Try

            ' The end date read from MAX(CxcCdx_Ven) is always overwritten here: today when the
            ' current year equals modAno, otherwise December 31 of modAno.
            If Today.Year = modAno Then
                dtpFechaFin.Value = Today.Date
            Else
                dtpFechaFin.Value = DateSerial(modAno, "12", "31")
            End If
            ' Both pickers get the same allowed range, from the start value to the end value; any
            ' exception from these assignments is swallowed by the empty outer Catch and the
            ' Finally still closes the connection.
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

    ''' <summary>
    ''' intMax must be set before this call; each PerformStep then advances the bar by one up to
    ''' that maximum.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

#Region "Manejo de grupos"
    ''' <summary>
    ''' Runs on every change but only queries once the text is as long as MaxLength. The group name
    ''' is kept in strNomGpoCorp; on failure the error provider marks the box and focus stays there.
    ''' </summary>
    Private Sub txtCorp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCorp.TextChanged
        If Len(txtCorp.Text) = txtCorp.MaxLength Then
            strGpo = "SELECT * FROM OpeGpo WHERE " &
                "OpeGpo_Clave = " & PreparaStr(txtCorp.Text)
            Leer_Gpo()
            strNomGpoCorp = strNomGpo

            If bolExisteGpo = True Then
                ' Procesa_grid runs only when character 32 of modVecCxc is not "1".
                If Mid(modVecCxc, 32, 1) <> "1" Then
                    Procesa_grid()
                End If
                txtCli.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtCorp, "No existe el grupo")
                txtCorp.Focus()
            End If
        End If
    End Sub

    Private Sub txtCorp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCorp.KeyDown
        '*** Obtiene el grupo
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCorp.Text) <> 0 Then
                ' Left-pads with zeros to three characters, so "7" becomes "007". Changing Text
                ' raises TextChanged, which runs the lookup above.
                txtCorp.Text = StrDup(3 - Len(txtCorp.Text), "0") & txtCorp.Text
            Else
                txtCli.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Suppresses Enter, Tab and Escape, and lets through only numeric and control characters such
    ''' as Backspace.
    ''' </summary>
    Private Sub txtCorp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorp.KeyPress
        '*** Cancela cuando se presiona Enter
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            '*** Si ES un numero o un caracter de control entra normalmente
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) = True Then
                '*** No se hace casos especiales
            Else
                '*** Cualquier otra cosa mandala al diablo
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the group lookup modally and reads the chosen key from modClaveGpo; assigning it to
    ''' txtCorp raises TextChanged and its lookup.
    ''' </summary>
    Private Sub ConsultarGruposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ConsultarGruposToolStripMenuItem.Click
        Dim Consulta As New frmCxc_ConsultaGrupos
        Consulta.ShowDialog()

        If modClaveGpo = "" Then
            txtCorp.Focus()
        Else
            txtCorp.Text = modClaveGpo
        End If
    End Sub

    ''' <summary>
    ''' For each visible row it looks up the client in aCli and writes strGpoCorp into aGpoCorp,
    ''' advancing the progress bar once per row. The Ope connection is opened once before the loop
    ''' and closed after it.
    ''' </summary>
    Private Sub Carga_GpoCorp()
        intMax = davDoc.Count
        Parametros_ProgressBar()

        cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
        cnnBDOpeCli.Open()

        For intI = 0 To davDoc.Count - 1
            PBar1.PerformStep()

            ' Moving the grid's current row lets the same index address davDoc, which relies on
            ' the grid being bound to davDoc in the same order.
            grdDoc.CurrentRowIndex = intI
            strClave = davDoc(grdDoc.CurrentRowIndex).Item("aCli")
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " &
            PreparaStr(strClave)
            Leer_Cli()
            davDoc(grdDoc.CurrentRowIndex).Item("aGpoCorp") = strGpoCorp
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
        Next
        PBar1.Visible = False
        cnnBDOpeCli.Close()
        cnnBDOpeCli.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Checking enables printing and disables CalcularToolStripButton1, which makes Exhibe_Totales
    ''' add mPagNoApl to the credits.
    ''' </summary>
    Private Sub chkInfAnu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInfAnu.CheckedChanged
        If chkInfAnu.Checked = True Then
            ImprimirToolStripButton.Enabled = True
            CalcularToolStripButton1.Enabled = False
        Else
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' First stores the entered reference in the current row; text that CInt cannot convert leaves
    ''' aRef unchanged without any message.
    ''' </summary>
    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        '***Actualiza referencia
        Try
            davDoc(grdDoc.CurrentRowIndex).Item("aRef") = CInt(txtRefX.Text)
        Catch ex As Exception
        End Try

        grdDoc.DataSource = davDoc

        ' With no document key there is nothing to update, so the database write and the log entry
        ' are skipped.
        If strCveX = "" Then
            GoTo errores
        End If

        Try
            txtRefX.Text = txtRefX.Text.Trim
        Catch ex As Exception
            txtRefX.Text = ""
        End Try

        ' A blank reference is saved as NULL through PreparaStr. The statement runs through
        ' strDatos and Actualiza_datos, which opens its own connection.
        Try
            strDoc = "UPDATE CxcDoc SET " &
            "CxcDoc_Ref = " & PreparaStr(txtRefX.Text) &
            " WHERE CxcDoc_Cve = " &
            PreparaStr(strCveX)
            dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)

            strDatos = strDoc
            Actualiza_datos()

            ' Logs a modification of type "M" with the previous reference in strRefA and the new
            ' text.
            strTipo = "M"
            strActividad = "Modificación: Referencia anterior " & strRefA & ", nueva " & txtRefX.Text
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show("Error al modificar referencia: " & Err.Number & " " & Err.Description, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
        End Try
errores:
    End Sub

    ''' <summary>
    ''' Opens cnnBDCxc itself, runs strDatos and beeps on success. It then always closes and
    ''' disposes the connection, so cnnBDCxc must not already be open when this is called.
    ''' </summary>
    Private Sub Actualiza_datos()
        '*** Actualiza los datos
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Resets mRecEle before opening the invoice detail dialog, then copies any chosen invoice from
    ''' modStrFactura into the reference box.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Cursor.Current = Cursors.WaitCursor
        mRecEle = 0
        Dim Consulta As New frmCxc_FacturasDetalle
        Consulta.ShowDialog()

        If modStrFactura = "" Then
            txtRefX.Focus()
        Else
            txtRefX.Text = modStrFactura
            txtRefX.Focus()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unchecking clears the whole RowFilter, including any other filter set on davDoc.
    ''' </summary>
    Private Sub chkSinFolio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSinFolio.CheckedChanged
        Select Case chkSinFolio.Checked
            Case Is = False
                davDoc.RowFilter = ""
            Case Is = True
                ' PreparaStr(0) yields '0', so only rows whose aRef is not greater than zero stay
                ' visible.
                davDoc.RowFilter = "(NOT aRef > " & PreparaStr(0) & ")"
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Puts a zero reference in the box; btnActualizar then saves it as '0'.
        txtRefX.Text = "0"
    End Sub

    ''' <summary>
    ''' For each visible row with an empty aNom, looks up the client by aCli and, if a name comes
    ''' back, writes it to the row and to CxcDoc_Nom. Both connections stay open for the whole loop,
    ''' and bolVer becomes True after any update.
    ''' </summary>
    Private Sub Verificar_NombreEnDoc()
        '*** Abre bases
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()

        cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
        cnnBDOpeCli.Open()

        bolVer = False

        For intI = 0 To davDoc.Count - 1
            Try
                ' A DBNull or missing value makes Trim throw, so the key becomes an empty string.
                strClave = davDoc(intI).Item("aCve").Trim
            Catch ex As Exception
                strClave = ""
            End Try

            Try
                strCveCli = davDoc(intI).Item("aCli")
            Catch ex As Exception
                strCveCli = ""
            End Try
            Try
                strNomCli = davDoc(intI).Item("aNom").Trim
            Catch ex As Exception
                strNomCli = ""
            End Try

            If strNomCli = "" Then
                strCli = "SELECT * FROM OpeCli WHERE " &
                "OpeCli_Cve = " & PreparaStr(strCveCli)
                Leer_Cli()

                ' strNomCli was empty before Leer_Cli, so a non-empty value here comes from that
                ' lookup.
                If strNomCli <> "" Then
                    davDoc(intI).Item("aNom") = strNomCli
                    Try
                        strDoc = "UPDATE CxcDoc SET " &
                        "CxcDoc_Nom = " & PreparaStr(strNomCli) &
                        " WHERE CxcDoc_Cve = " &
                        PreparaStr(strClave)
                        dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)

                        strDatos = strDoc
                        Actualiza_datos2()
                        bolVer = True
                    Catch ex As Exception

                    Finally
                        dapDoc.Dispose()
                    End Try
                End If
            End If
        Next

        '*** Cierra bases
        cnnBDOpeCli.Close()
        cnnBDOpeCli.Dispose()

        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike Actualiza_datos, this uses cnnBDCxc as the caller left it and never opens or closes
    ''' it, so the caller must already have opened it and many updates can share it.
    ''' </summary>
    Private Sub Actualiza_datos2()
        '*** Actualiza los datos
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads vwCdx ordered by aDoc, aNat and aFec into davCdx, using the Cxc connection string.
    ''' </summary>
    Private Sub Carga_Cdx()
        Try
            '*** Abre base para obtener los datos
            cnnBDCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCdx.Open()

            '*** Prepara la matriz
            strCdx = "SELECT * FROM vwCdx ORDER BY aDoc, aNat, aFec"
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCdx)

            '*** Obtiene los datos
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")

            '*** Crea la vista
            If dasCdx IsNot Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads vwCli from the Ope connection into davCli2; with no ORDER BY, the server decides the
    ''' row order.
    ''' </summary>
    Private Sub Carga_Cli()
        Try
            '*** Abre base para obtener los datos
            cnnBDCli2.ConnectionString = modstrcnnBDOpe
            cnnBDCli2.Open()

            '*** Prepara la matriz
            strCli2 = "SELECT * FROM vwCli "

            dapCli2.SelectCommand = New SqlCommand(strCli2, cnnBDCli2)

            '*** Obtiene los datos
            dasCli2 = New DataSet
            dapCli2.Fill(dasCli2, "tabCli2")
            datCli2 = dasCli2.Tables("tabCli2")

            '*** Crea la vista
            If dasCli2 IsNot Nothing Then
                davCli2 = New DataView
                davCli2 = dasCli2.Tables("tabCli2").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli2.Dispose()
            dasCli2.Dispose()
            cnnBDCli2.Close()
            cnnBDCli2.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Resets filters, enables both tool buttons and reloads documents; when bolErr is True
    ''' afterwards, it shows every vwDoc row ordered by aCve.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Inicializar_filtros()
        ImprimirToolStripButton.Enabled = True
        CalcularToolStripButton1.Enabled = True
        Carga_Docs()
        If bolErr = True Then
            strDoc = "SELECT * FROM vwDoc ORDER BY aCve"
            Exhibe_grid()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any exception from Asigna_campos skips Me.Close, so the form stays open without a message.
    ''' </summary>
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            Asigna_campos()
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub


End Class
End Namespace
