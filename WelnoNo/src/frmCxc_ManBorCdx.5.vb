' Maintains accounts-receivable movements. It loads the vwCdx view into a DataView bound to
' grdDoc, narrows that view with a RowFilter built from the filter controls, and totals the
' visible debits and credits into labels. Deleting a movement removes its CxcDoc document (when a
' charge is entered) and its CxcCdx detail rows, writes a security log entry, and, when the
' accounting link is active, cancels or deletes the linked journal entry in the accounting
' database. Each database routine opens a form-level connection, runs one statement held in a
' shared string such as strDatos or strDoc, then closes and disposes the connection in Finally, so
' callers must set that string first. Conexion_a_Contabilidad sets modStaCnx, the "1"/"0" flag
' that gates all accounting-side work.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


Namespace WelnoNo
Partial Public Class frmCxc_ManBorCdx
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by Actualiza_datos to report whether its last statement threw; Proceso_borrar checks it
    ''' after each delete so later steps, including the log entry and journal work, do not run after
    ''' a failure.
    ''' </summary>
    Private bolFalloDatos As Boolean

#Region "Rutinas Generales"
    ''' <summary>
    ''' Asks for confirmation, then deletes the document and detail rows, logs the deletion and
    ''' hands off to Proceso_BorrarPoliza. The journal entry is mentioned in the question only when
    ''' the link is on and strClavePol holds a key.
    ''' </summary>
    Private Sub Proceso_borrar()

        'Cuestiona proceso
        If modStaCnx = "1" Then
            If strClavePol <> "" Then
                'Cancelar o borrar póliza
                If Mid(modVecCxc, 5, 1) = "1" Then
                    Respuesta = MessageBox.Show("Desea borrar el movimiento?" & vbCr & _
                                                "También será borrada la póliza contable " & strClavePol & "" _
                                                , "Aviso!" _
                                                , MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                Else
                    Respuesta = MessageBox.Show("Desea borrar el movimiento?" & vbCr & _
                                                "También será cancelada la póliza contable " & strClavePol & "" _
                                                , "Aviso!" _
                                                   , MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                End If
            Else
                Respuesta = MessageBox.Show("Desea borrar el registro?" _
                                            , "Aviso!" _
                                               , MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            End If
        Else
            Respuesta = MessageBox.Show("Desea borrar el registro?" _
                                        , "Aviso!" _
                                           , MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        End If

        ' DialogResult.Yes returned by MessageBox.Show and MsgBoxResult.Yes share the value 6, so
        ' this comparison detects the Yes button.
        If Respuesta = MsgBoxResult.Yes Then
            ' Text that CDec cannot convert, including an empty box, leaves the amount as Nothing,
            ' which for a Decimal is zero.
            Try
                decCargo = CDec(txtCarX.Text)
            Catch objErr As Exception
                decCargo = Nothing
            End Try
            Try
                decAbono = CDec(txtAboX.Text)
            Catch objErr As Exception
                decAbono = Nothing
            End Try

            ' The CxcDoc row is deleted only for a non-zero charge; for example txtCarX "0.00"
            ' gives decCargo 0, which equals Nothing, so only the detail delete below runs.
            If decCargo <> Nothing Then
                Try
                    'DELETE Borrar Documento
                    strDoc = "DELETE CxcDoc " & _
                             "WHERE CxcDoc_Cve = " & PreparaStr(strClave)
                    ' The statement actually executed is the one copied into strDatos;
                    ' Actualiza_datos builds its own SqlCommand from it on cnnBDCxc.
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCxc)
                    strDatos = strDoc
                    ' Actualiza_datos shows its own errors and does not rethrow. A failed delete
                    ' ends the process here.
                    Call Actualiza_datos()
                    If bolFalloDatos Then Exit Sub
                Catch objerr As Exception
                    MessageBox.Show(objerr.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    dapDoc.Dispose()
                End Try
            End If

            ' This delete runs whether or not the document delete above ran, and removes every
            ' CxcCdx row whose CxcCdx_Con matches intClave.
            Try
                'DELETE Borrar AuxiliaR
                strDoc = "DELETE CxcCdx " & _
                         "WHERE CxcCdx_Con = " & PreparaStr(intClave)
                dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCxc)
                strDatos = strDoc
                Call Actualiza_datos()
                If bolFalloDatos Then Exit Sub
            Catch objerr As Exception
                MessageBox.Show(objerr.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapDoc.Dispose()
            End Try

            ' The log entry is written only after both deletes succeeded. "B" marks a deletion.
            strTipo = "B"
            ' The entry reads "Baja: Movimiento, document/number, charge/credit, date due-date,
            ' client-number client-name", taken from the panel fields and the client read by
            ' Leer_Cli.
            strActividad = "Baja: Movimiento" & ", " & lblDocX.Text & "/" & lblNumX.Text & ", " & txtCarX.Text & "/" & txtAboX.Text & ", " & dtpFecX.Value.ToShortDateString & " " & dtpVenX.Value.ToShortDateString & ", " & strNumCli & " " & strNomCli
            Call Registra_seguridad()

            ' Journal work happens only with the link active; any earlier Exit Sub after a failed
            ' delete leaves the journal entry untouched.
            If modStaCnx = "1" Then
                Call Proceso_BorrarPoliza()
            End If

            Beep()
        End If

    End Sub

    ''' <summary>
    ''' Two independent switches in modVecCxc drive this: character 6 set to "1" blanks the CntCdx
    ''' lines of strClavePol (cancel text in name and description, zero debit and credit), and
    ''' character 5 set to "1" deletes the CntPol header and its CntCdx lines. With both set, the
    ''' update runs first and the deletes then remove the same lines. Errors shown by
    ''' Actualiza_datosCnt do not stop the later statements.
    ''' </summary>
    Private Sub Proceso_BorrarPoliza()

        'Consulta póliza en el modulo de Contabilidad


        If Mid(modVecCxc, 6, 1) = "1" Then

            'Cancela la póliza de provisión...
            If Len(strClavePol) <> 0 Then

                'Hacer la cancelación en el mismo módulo
                If modStaCnx = "1" Then

                    'Actualiza el nombre y los importes...
                    strDoc = "UPDATE CntCdx SET " & _
                             "CntCdx_Nom = " & PreparaStr("C A N C E L A D O") & _
                             " ,CntCdx_Des = " & PreparaStr("C A N C E L A D O") & _
                             " ,CntCdx_Deb = " & PreparaStr(0) & _
                             " ,CntCdx_Hab = " & PreparaStr(0) & _
                             " WHERE CntCdx_Clave = " & PreparaStr(strClavePol)
                    ' As with the deletes, Actualiza_datosCnt executes strDatos on cnnBDCnt; the
                    ' adapter's command only carries the same text.
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCnt)
                    strDatos = strDoc
                    Call Actualiza_datosCnt()
                    dapDoc.Dispose()

                End If

            End If


        End If
        If Mid(modVecCxc, 5, 1) = "1" Then

            'Borra la póliza de provisión...
            If Len(strClavePol) <> 0 Then
                If modStaCnx = "1" Then

                    'Borra la póliza en el modulo liga...
                    strDoc = "DELETE CntPol WHERE CntPol_Clave = " & PreparaStr(strClavePol)
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCnt)
                    strDatos = strDoc
                    Call Actualiza_datosCnt()
                    dapDoc.Dispose()

                    ' Header and lines are removed by the same key, strClavePol, in two separate
                    ' statements, each on its own connection open and close.
                    strDoc = "DELETE CntCdx WHERE CntCdx_Clave = " & PreparaStr(strClavePol)
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCnt)
                    strDatos = strDoc
                    Call Actualiza_datosCnt()
                    dapDoc.Dispose()

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs strDatos against the accounting database. Unlike Actualiza_datos it sets no failure
    ''' flag, so callers cannot tell that a statement failed; the message uses the Err object, which
    ''' VB fills from the exception caught here.
    ''' </summary>
    Private Sub Actualiza_datosCnt()
        Try
            ' The connection is set up and opened on every call because the Finally block of the
            ' previous call closed and disposed it.
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCnt)
            cmdDatos.ExecuteNonQuery()
        Catch objerr As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' For each row index from 0 to davDoc.Count - 1 it reads the key and amount from tabDoc, calls
    ''' Calcular_DebHab to total the CxcCdx credits for that key, and writes aAbo and aSal back.
    ''' Example: aImp 1,000.00 with credits summing 400.00 gives aAbo 400.00 and aSal 600.00; a key
    ''' with no detail rows makes Rows(0) throw, dr2 becomes Nothing, decAbo becomes zero and aSal
    ''' stays 1,000.00.
    ''' </summary>
    Private Sub Calcular_Saldo()

        'Recorre la base de datos para obtener los datos
        For intI = 0 To davDoc.Count - 1
            grdDoc.UnSelect(intI)

            Try
                dr1 = dasDoc.Tables("tabDoc").Rows(intI)
                strClave = dr1.Item("aCve")
                decCar = dr1.Item("aImp")

                Call Calcular_DebHab()

                Try
                    ' Only the first grouped row is used; because the query groups by key,
                    ' document and number, a key spread over several document/number pairs
                    ' contributes only its first group's credits.
                    dr2 = dasCdx.Tables("tabCdx").Rows(0)
                Catch objErr As Exception
                    'Si no hay abono
                    dr2 = Nothing
                End Try
                Try
                    decAbo = dr2.Item("aHab")
                Catch objErr As Exception
                    decAbo = Nothing
                End Try
                decSal = decCar - decAbo

            Catch objErr As Exception
            End Try

            dr1.Item("aAbo") = decAbo
            dr1.Item("aSal") = decSal

        Next

    End Sub

    ''' <summary>
    ''' Builds a grouped sum of debits and credits for strClave and fills a new dasCdx with table
    ''' tabCdx for Calcular_Saldo to read. The HAVING clause filters on a grouping column, so it
    ''' keeps the same groups a WHERE on CxcCdx_Cve would.
    ''' </summary>
    Private Sub Calcular_DebHab()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()

            'Balance de Aux_Ana
            strCdx = "SELECT CxcCdx_Cve AS aCve, " & _
                            "CxcCdx_Doc AS aDoc, " & _
                            "CxcCdx_Num AS aNum, " & _
                            "SUM(CxcCdx_Deb) AS aDeb, " & _
                            "SUM(CxcCdx_Hab) AS aHab " & _
                     "FROM CxcCdx " & _
                     "GROUP BY cxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num " & _
                    "HAVING CxcCdx_Cve = " & PreparaStr(strClave)

            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxc)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")

        Catch objerr As Exception
            MessageBox.Show(objerr.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The filter is applied before rebinding so Exhibe_Totales sums only the rows the new
    ''' RowFilter leaves.
    ''' </summary>
    Private Sub Procesa_grid()

        Call Ejecuta_Proceso()

        grdDoc.DataSource = davDoc
        Exhibe_Totales()

    End Sub

    ''' <summary>
    ''' Builds the grid's RowFilter from the name, client, date range and document boxes, joined
    ''' with AND. The date range is always added, so the filter is never empty. Example: name "Ana"
    ''' and client "15" with no document give "(aNom LIKE '*Ana*') AND (aCli = '15') AND (aFec &gt;=
    ''' ... AND aFec &lt; ...)".
    ''' </summary>
    Private Sub Ejecuta_Proceso()

        ' '*' is the DataView LIKE wildcard, so the name matches anywhere in aNom. *, %, [ and ]
        ' typed by the user are bracketed so they match literally.
        strFilNombre = "(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')"
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")

        ' Rows dated before the day after dtpFechaFin pass, so movements timed during the last
        ' day still pass and those of the next day do not. The date filter is always applied.
        strFilFecha = "(aFec >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & " AND aFec < " & PreparaStr(dtpFechaFin.Value.AddDays(1).ToShortDateString) & ")"
        ' PreparaStr trims and quotes the value, so " 15 " becomes '15'.
        strFilCli = "(aCli = " & PreparaStr(txtCli.Text.Trim) & ")"
        strFilDoc = "(aDoc = " & PreparaStr(txtDoc.Text.Trim) & ")"
        strFilSal = ""

        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If

        ' Val reads only a leading number, so a client box of "0", blank or text such as "abc"
        ' adds no client condition, while "15" does.
        If Val(txtCli.Text.Trim) <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilCli
            Else
                strFiltro = strFiltro & " AND " & strFilCli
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

        ' Unlike the client filter, any non-empty document text adds its condition, placed after
        ' the date range.
        If txtDoc.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilDoc
            Else
                strFiltro = strFiltro & " AND " & strFilDoc
            End If
        End If

        davDoc.RowFilter = strFiltro
        modStrFiltro = strFiltro

        ' Only a number in txtImp is reformatted; other text is left as typed.
        If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
            ' Example: "1500" becomes "1,500.00".
            txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Runs strDatos on the receivables connection. bolFalloDatos is reset at the start, so after
    ''' the call it describes only this statement.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolFalloDatos = False
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()

        Catch objerr As Exception
            bolFalloDatos = True
            MessageBox.Show(objerr.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    Private Sub Inactivar_campos()
        grdDoc.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub


    ''' <summary>
    ''' Reads from davDoc at the grid's current row, so the index refers to the filtered and sorted
    ''' view bound to grdDoc rather than to the underlying table; aHab is kept as the raw value,
    ''' which may be DBNull.
    ''' </summary>
    Private Sub Asigna_campos()
        'Recupera la posición del documento en la grid
        modClaveDoc = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
        modClaveNum = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNum").ToString.Trim
        modClaveCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCli").ToString.Trim
        modClaveNom = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNom").ToString.Trim
        modClaveAbo = davDoc.Item(grdDoc.CurrentRowIndex).Item("aHab")

    End Sub


    Private Sub Tool_tips()

        ToolTip1.SetToolTip(grdDoc, "Doble click en registro para insertar" & vbCr & "Click en columna para ordenar")
    End Sub

    ''' <summary>
    ''' Looks up the client typed in txtCli. bolExisteCli becomes True only when a row is read, and
    ''' the name comes from column index 2; a null there leaves strNomCli empty. intDias is reset to
    ''' 0 and not set here. The query runs through cmdCli's reader; dapCli only receives a copy of
    ''' the command.
    ''' </summary>
    Private Sub Leer_Cli()
        Try
            bolExisteCli = False
            intDias = 0
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(txtCli.Text)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)

            darCli = cmdCli.ExecuteReader()

            If darCli.HasRows Then
                If darCli.Read() Then
                    Try
                        strNomCli = darCli.GetString(2).Trim
                    Catch objerr As Exception
                        strNomCli = ""
                    End Try
                    bolExisteCli = True
                End If
            End If

        Catch objerr As Exception
            MessageBox.Show(objerr.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Executes the caller's strDoc and records only whether at least one row came back; no column
    ''' values are read.
    ''' </summary>
    Private Sub Leer_Doc()

        Try
            bolExisteDoc = False

            cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
            cnnBDCxcDoc.Open()


            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc)
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxcDoc)

            darDoc = cmdDoc.ExecuteReader()

            If darDoc.HasRows Then
                If darDoc.Read() Then
                    bolExisteDoc = True
                End If

            End If
        Catch objerr As Exception
            MessageBox.Show(objerr.Message.ToString)
        Finally
            cmdDoc.Dispose()
            dapDoc.Dispose()
            If darDoc IsNot Nothing Then darDoc.Close()
            cnnBDCxcDoc.Close()
            cnnBDCxcDoc.Dispose()
        End Try
    End Sub
#End Region

#Region "Proceso para construir la grid"

    ''' <summary>
    ''' Loads vwCdx ordered by aDoc, aNat and aFec into tabDoc and binds the table's DefaultView.
    ''' Because davDoc is that DefaultView, a RowFilter set on it later filters the same rows the
    ''' grid shows.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()

            strDoc = "SELECT * FROM vwCdx " & _
                            "ORDER BY aDoc, aNat, aFec"

            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            If Not dasDoc Is Nothing Then
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView
                grdDoc.DataSource = davDoc
            End If

        Catch objerr As Exception
            MessageBox.Show(objerr.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Sums aDeb and aHab over the rows the filter leaves. Example: debits of 1,000.00 and 500.00
    ''' with a credit of 200.00 show 1,500.00, 200.00 and a balance of 1,300.00. With no rows the
    ''' labels show zero.
    ''' </summary>
    Private Sub Exhibe_Totales()

        'Inicializar acumuladores
        decTotDeb = Nothing
        decTotHab = Nothing
        decTotSal = Nothing


        'Desplazarse al registro 0
        If davDoc.Count > 0 Then
            ' The sums below follow the grid cursor rather than intI: it starts at row 0 and moves
            ' forward one row after each pass, so pass intI reads view row intI.
            grdDoc.CurrentRowIndex = 0
        End If

        'Ir sumando totales por instancia
        For intI = 0 To davDoc.Count - 1
            If Not IsDBNull(davDoc.Item(grdDoc.CurrentRowIndex).Item("aDeb")) Then decTotDeb = decTotDeb + davDoc.Item(grdDoc.CurrentRowIndex).Item("aDeb")
            If Not IsDBNull(davDoc.Item(grdDoc.CurrentRowIndex).Item("aHab")) Then decTotHab = decTotHab + davDoc.Item(grdDoc.CurrentRowIndex).Item("aHab")

            'Selecciona movimiento
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            grdDoc.CurrentRowIndex = intI + 1
        Next

        If davDoc.Count > 0 Then
            decTotSal = decTotDeb - decTotHab
            lblDocs.Text = Format(davDoc.Count, "##0")
            lblCar.Text = Format(decTotDeb, "#,##0.00")
            lblAbo.Text = Format(decTotHab, "#,##0.00")
            lblSal.Text = Format(decTotSal, "#,##0.00")
        Else
            lblDocs.Text = Format(0, "##0")
            lblCar.Text = Format(0, "#,##0.00")
            lblAbo.Text = Format(0, "#,##0.00")
            lblSal.Text = Format(0, "#,##0.00")
        End If

        If davDoc.Count > 0 Then
            ' The loop left the cursor past the last summed row, so it is returned to the first
            ' row.
            grdDoc.CurrentRowIndex = 0
        End If
    End Sub
#End Region

#Region "Inicialización"
    ''' <summary>
    ''' Clears the text filters, sets cmbRep to index 3 and restores the sign and amount from
    ''' modintSigno and moddecImp, then clears the record panel and applies the date limits.
    ''' </summary>
    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
        txtCli.Text = ""
        txtDoc.Text = ""
        cmbRep.SelectedIndex = 3
        cmbSigno.SelectedIndex = modintSigno
        txtImp.Text = moddecImp
        Call Inicializa_Registro()
        Call Limite_Fechas()
    End Sub
    ''' <summary>
    ''' Clears the movement panel and the second grid's header labels, and leaves the delete button
    ''' and the entry fields disabled.
    ''' </summary>
    Private Sub Inicializa_Registro()

        'Información de la cuenta
        lblDocX.Text = ""
        lblNumX.Text = ""
        txtCarX.Text = ""
        txtAboX.Text = ""
        dtpFecX.Text = Nothing
        dtpVenX.Text = Nothing
        lblDiasX.Text = ""
        txtDesX.Text = ""
        lblPoliza.BorderStyle = BorderStyle.None
        lblPoliza.Text = ""

        Carga_FormatoGrid2()

        lblReg2.Text = ""
        lblDebe.Text = ""
        lblHaber.Text = ""

        BorrarToolStripButton1.Enabled = False

        ActivarInactivar_Campos(False)

    End Sub

    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)

        'Activar los candados
        txtCarX.Enabled = bolValor
        txtAboX.Enabled = bolValor
        dtpFecX.Enabled = bolValor
        dtpVenX.Enabled = bolValor
        lblDiasX.Enabled = bolValor
        txtDesX.Enabled = bolValor

    End Sub

#End Region

#Region "Funciones"
    ''' <summary>
    ''' Turns a value into a SQL literal: empty or whitespace gives unquoted NULL; otherwise single
    ''' quotes are doubled and the trimmed text is wrapped in quotes, so " d'or " becomes 'd''or'.
    ''' Numeric arguments such as 0 are converted to text first, giving '0'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        'Esta función revisa cadenas para formatear apostrofes
        If strValor.Trim = "" Then Return ("NULL")
        strValor = Replace(strValor, "'", "''")
        Return ("'" & strValor.Trim & "'")
    End Function

    ''' <summary>
    ''' Returns an empty string when the accounting database opens or is already open, and the
    ''' exception message otherwise. A test connection it opened itself is closed and disposed
    ''' before returning.
    ''' </summary>
    Public Function PruebaConexion_BDCnt( _
   Optional ByVal UserName As String = "", _
   Optional ByVal Password As String = "", _
   Optional ByVal DataSource As String = "") As String

        'Acepta parámetros de conexión a la BD
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                Return ("")
            Catch objErr As Exception
                'Timeout
                Return (objErr.Message)
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            'Ya estaba abierto
            Return ("")
        End If
    End Function
    ''' <summary>
    ''' Sets the accounting-link state through three checks in order, each of which can only turn
    ''' the link off: a failed connection test, an audited month (character modMesOpe of modVecAud
    ''' is "1") and the manual switch (character 1 of modVecCxc is "0"). Example: connection
    ''' succeeds and the month is open, but modVecCxc starts with "0", so staCnx ends as "0" with
    ''' the manual message shown.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        'Interface con el modulo de contabilidad

        'Verifica la conexión a la BD de Contabilidad
        If PruebaConexion_BDCnt("", "", "") <> "" Then
            'BDCnt no conectada
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada.  " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red

        Else
            'BDCnt conectada
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Activada.  " & vbCr & modstrBDCnt)
            staCnx = "1"
            modIntCnx = 1
            mIntCnt = 1
            lblBDCnt.ForeColor = Color.Green

            Leer_ParametrosCnt()

            ' This check runs after Leer_ParametrosCnt, inside the connected branch only, so a
            ' failed connection never reaches it.
            If Mid(modVecAud, modMesOpe, 1) = "1" Then
                lblMsgBD.ForeColor = Color.Red
                lblMsgBD.Text = "Interfase a Contabilidad Inactivada. a " & modstrBDCnt & " sin conexión."
                ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Si hay conexión a la Base de Datos, " & vbCr & "pero no se permiten movimientos porque" & vbCr & "el mes contable está auditado.")
                ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Mes auditadol. " & vbCr & modstrBDCnt)
                staCnx = "0"
                modIntCnx = 0
                mIntCnt = 0
                lblBDCnt.ForeColor = Color.Red
            End If

        End If

        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        End If

        ' Other routines in this form read modStaCnx, not staCnx, so this copy must come after all
        ' three checks.
        modStaCnx = staCnx

    End Sub
#End Region

End Class
End Namespace
