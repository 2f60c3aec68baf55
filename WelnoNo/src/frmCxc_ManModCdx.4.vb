' Edits and deletes receivable movements listed in grdDoc. A grid click runs the year, origin and
' audited-month checks, then loads the selected davDoc row into the edit controls. Proceso_grabar
' writes UPDATE statements to CxcDoc and CxcCdx, and Proceso_borrar deletes from both after
' confirmation; each then records an activity through Registra_seguridad. Every statement is built
' as text in strDatos and run by Actualiza_datos or Actualiza_datosCnt, which open and close their
' connection around that single statement. The keys strClave, intClave and strClavePol captured by
' the click are shared state that save and delete depend on, so a row must be selected before
' either runs.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

Namespace WelnoNo
Partial Public Class frmCxc_ManModCdx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Actualiza_datos on each call, True only when that call's statement raised an error;
    ''' Proceso_grabar reads it right after each statement to stop the save before later steps run.
    ''' </summary>
    Private bolFalloDatos As Boolean

    ''' <summary>
    ''' Wired to both Click and DoubleClick, so either gesture loads the current row. When connected
    ''' (modStaCnx "1"), the row's year must equal modAno before anything is loaded. A nature "0"
    ''' document whose modErp is "FAC" is also turned away, and modClavePol is cleared.
    ''' </summary>
    Private Sub grdDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grdDoc.DoubleClick, grdDoc.Click
        intCRI = grdDoc.CurrentRowIndex
        grdDoc.CurrentRowIndex = intCRI
        If davDoc.Count > 0 Then
            datFecX = davDoc.Item(grdDoc.CurrentRowIndex).Item("aFec")
            intAno = Year(datFecX.Date)
            If modStaCnx = "1" Then
                If intAno <> modAno Then
                    MessageBox.Show("No se permite modificar movimientos de años " & _
                    "diferentes." & Chr(13) & "El año de la Base de Datos es  " & modAno.ToString & "," & Chr(13) & _
                    "y el año del movimiento es del " & intAno.ToString & ".", "Modificación no " & _
                    "autorizada", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            End If
            strClave = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
            strNatu = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNat").ToString.Trim
            Leer_ModErp()
            Select Case strNatu
                Case "0"    'FACTURACION 
                    Select Case modErp
                        Case "FAC"
                            MessageBox.Show("Esta documento fué creado desde Facturación." & Chr(13) & _
                            "Debe modificar el documento en Facturación.", _
                            "Modificación no autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            modClavePol = "" : Exit Sub
                    End Select
                Case "1"    'Modificación
            End Select
            ' Everything below copies fields of the same davDoc row; davDoc.Item uses the grid's
            ' current row index, which indexes the filtered view, not the underlying table.
            ActivarInactivar_Campos(True)
            intClave = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCon")
            strNumCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCli").ToString.Trim
            strNomCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNom").ToString.Trim
            lblDocX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
            lblNumX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNum").ToString.Trim

            txtCarX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDeb").ToString.Trim
            ' CDec throws on a non-numeric aDeb, and Format gives thousands separators and two
            ' decimals, e.g. 1500 becomes "1,500.00".
            txtCarX.Text = Format(CDec(txtCarX.Text), "#,##0.00")
            txtAboX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aHab").ToString.Trim
            txtAboX.Text = Format(CDec(txtAboX.Text), "#,##0.00")
            datFecX = davDoc.Item(grdDoc.CurrentRowIndex).Item("aFec")
            strTipMov = davDoc.Item(grdDoc.CurrentRowIndex).Item("aTip").ToString.Trim

            bLoad = True
            txtTip.Text = strTipMov
            bLoad = False

            Leer_TipX()

            If modStaCnx = "1" Then
                intMes = Month(datFecX.Date)
                intAno = Year(datFecX.Date)
                Calcular_UltDia()
                ' The picker rejects a MinDate above its current MaxDate. Suppose the range is
                ' March 2023 and the new row is in May 2023: setting MinDate to May 1 first would
                ' fail. Widening to 2000-2099 first avoids that. The range is then narrowed to the
                ' movement's own month, ending on the UltDia computed by Calcular_UltDia.
                dtpFecX.MinDate = New Date(2000, 1, 1)
                dtpFecX.MaxDate = New Date(2099, 12, 31)
                dtpFecX.MinDate = New Date(intAno, intMes, 1)
                dtpFecX.MaxDate = New Date(intAno, intMes, UltDia)
            End If

            ' The value is assigned only after the range is set. When connected, the row's date
            ' always falls inside its own month.
            dtpFecX.Value = davDoc.Item(grdDoc.CurrentRowIndex).Item("aFec")
            dtpVenX.Value = davDoc.Item(grdDoc.CurrentRowIndex).Item("aVen")

            ' Day count from issue date to due date, e.g. 10 January to 9 February gives 30.
            lblDiasX.Text = DateDiff(DateInterval.Day, dtpFecX.Value.Date, _
            dtpVenX.Value.Date).ToString

            txtDesX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDes").ToString.Trim
            strTipMov = davDoc.Item(grdDoc.CurrentRowIndex).Item("aTip").ToString.Trim
            strBanco = davDoc.Item(grdDoc.CurrentRowIndex).Item("aBan").ToString.Trim
            strClavePol = davDoc.Item(grdDoc.CurrentRowIndex).Item("aPol").ToString.Trim

            If mIntCnt = 1 Then
                ' modVecAud holds one character per month, indexed by the month number; a "1" at
                ' that position blocks the edit. The form is reset with Inicializa_Registro, and
                ' the click ends before the grid selection or the policy lines are loaded.
                If Mid(modVecAud, Month(dtpFecX.Value.Date), 1) = "1" Then
                    Beep()
                    ' Pads the month to two digits, e.g. 3 shows as "03" and 11 stays "11".
                    MessageBox.Show("El mes " & StrDup(2 - Len(Month(dtpFecX.Value).ToString), "0") & _
                    Month(dtpFecX.Value).ToString & " está auditado." & Chr(13) & _
                    "Si hay conexión a la Base de Datos, " & Chr(13) & _
                    "pero no se permite modificar movimientos porque" & Chr(13) & _
                    "el mes contable está auditado.", _
                    "Movimiento no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Inicializa_Registro()
                    dtpFecX.Focus()
                    Exit Sub
                End If
            End If

            grdDoc.Select(grdDoc.CurrentRowIndex)
            If modStaCnx = "1" Then
                Carga_FormatoGrid2()
                ' The policy lines are loaded and totalled only when the row carries a policy key.
                ' The 3D border marks the label as linked to a policy.
                If strClavePol <> "" Then
                    lblPoliza.BorderStyle = BorderStyle.Fixed3D
                    Leer_Pol()
                    Calcula_total2()
                Else
                    lblPoliza.BorderStyle = BorderStyle.None
                End If
            End If
            lblPoliza.Text = strClavePol.Trim

            ' A zero charge means the row is a credit. Only the credit amount is editable, and the
            ' due date is locked. A nonzero charge does the reverse and locks the document label.
            If CDec(txtCarX.Text) = 0 Then
                txtCarX.Enabled = False
                txtAboX.Enabled = True
                dtpVenX.Enabled = False
                lblDocX.Enabled = True
                txtAboX.Focus()
            Else
                txtCarX.Enabled = True
                txtAboX.Enabled = False
                dtpVenX.Enabled = True
                lblDocX.Enabled = False
                txtCarX.Focus()
            End If

            'DETERMINA SI SE MODIFICA UN NUEVO REGISTRO
            GuardarToolStripButton.Enabled = True
            ' Marks the pending save as a modification of an existing movement rather than a new
            ' one.
            bolNuevoCdx = False

        End If
    End Sub
    ''' <summary>
    ''' Dates are written as yyyyMMdd text. The adapter commands only hold the statement; the one
    ''' actually executed is the copy in strDatos run by Actualiza_datos.
    ''' </summary>
    Private Sub Proceso_grabar()
        Try
            strFechaG = Format(CDate(dtpFecX.Text), "yyyyMMdd").ToString
            strFechaG2 = Format(CDate(dtpVenX.Text), "yyyyMMdd").ToString
            ' Empty or non-numeric text becomes 0, so a blank charge skips the CxcDoc update
            ' entirely.
            Try : decCargo = CDec(txtCarX.Text) : Catch ex As Exception : decCargo = 0 : End Try
            Try : decAbono = CDec(txtAboX.Text) : Catch ex As Exception : decAbono = 0 : End Try
            ' Only charge movements have a CxcDoc row, keyed by the document key strClave. Its
            ' amount, dates and type are kept in step with the movement.
            If decCargo <> 0 Then
                strDoc = "UPDATE CxcDoc SET CxcDoc_Imp = " & PreparaStr(decCargo) & " ,CxcDoc_Fec = " & PreparaStr(strFechaG) & " ,CxcDoc_Ven = " & PreparaStr(strFechaG2) & " ,CxcDoc_Tip = " & PreparaStr(txtTip.Text) & " WHERE CxcDoc_Cve = " & PreparaStr(strClave)
                dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)
                strDatos = strDoc
                ' Actualiza_datos shows its own errors and does not rethrow. A failed statement
                ' ends the save here.
                Actualiza_datos()
                If bolFalloDatos Then Exit Sub
            End If
            Try : strDoc = lblDocX.Text.Trim : Catch ex As Exception : strDoc = "" : End Try
            ' Numeric document numbers shorter than 8 characters are left-padded with zeros, e.g.
            ' "123" becomes "00000123". Non-numeric ones and those of 8 or more characters are
            ' kept as typed, and a blank label is stored as "".
            Select Case Len(strDoc)
                Case 0 : strDoc = ""
                Case Is < 8
                    If IsNumeric(strDoc) Then
                        strDoc = StrDup(8 - Len(strDoc), "0") & strDoc
                    End If
            End Select
            ' The movement row itself is located by its own key intClave (the row's aCon), not by
            ' the document key.
            strDoc = "UPDATE CxcCdx SET CxcCdx_Cve = " & PreparaStr(strClave) & " ,CxcCdx_Doc = " & PreparaStr(strDoc) & " ,CxcCdx_Deb = " & PreparaStr(decCargo) & " ,CxcCdx_Hab = " & PreparaStr(decAbono) & " ,CxcCdx_Fec = " & PreparaStr(strFechaG) & " ,CxcCdx_Ven = " & PreparaStr(strFechaG2) & " ,CxcCdx_Des = " & PreparaStr(txtDesX.Text) & " ,CxcCdx_Tip = " & PreparaStr(txtTip.Text) & " WHERE CxcCdx_Con = " & PreparaStr(intClave)
            dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)
            strDatos = strDoc
            Actualiza_datos()
            If bolFalloDatos Then Exit Sub
            ' Reached only when every statement succeeded. The log text carries document/number,
            ' charge/credit, both dates and the client.
            strTipo = "M"
            strActividad = "Modificación: Movimiento, " & lblDocX.Text & "/" & _
            lblNumX.Text & ", " & Format(decCargo, "#,##0.00").ToString & "/" & _
            Format(decAbono, "#,##0.00").ToString & ", " & _
            dtpFecX.Value.ToShortDateString & " " & _
            dtpVenX.Value.ToShortDateString & ", " & strNumCli & " " & _
            strNomCli
            Registra_seguridad()
            Beep()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs only after the user answers Yes; the default button is No. The charge and credit text
    ''' decide, as in the save, whether the CxcDoc row is deleted too. Each delete has its own Try,
    ''' so a failure in the first still lets the CxcCdx delete run.
    ''' </summary>
    Private Sub Proceso_borrar()
        Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If Respuesta = MsgBoxResult.Yes Then
            Try : decCargo = CDec(txtCarX.Text) : Catch ex As Exception : decCargo = 0 : End Try
            Try : decAbono = CDec(txtAboX.Text) : Catch ex As Exception : decAbono = 0 : End Try
            If decCargo <> 0 Then
                Try
                    strDoc = "DELETE CxcDoc WHERE CxcDoc_Cve = " & PreparaStr(strClave)
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCxc)
                    strDatos = strDoc
                    Actualiza_datos()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    dapDoc.Dispose()
                End Try
            End If
            Try
                strDoc = "DELETE CxcCdx WHERE CxcCdx_Con = " & PreparaStr(intClave)
                dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCxc)
                strDatos = strDoc
                Actualiza_datos()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapDoc.Dispose()
            End Try
        ' The activity is recorded once the user confirms, after both delete attempts, using the
        ' amounts as shown in the text boxes.
        strTipo = "B"
        strActividad = "Modificación: Movimiento, " & lblDocX.Text & "/" & _
        lblNumX.Text & ", " & txtCarX.Text & "/" & _
        txtAboX.Text & ", " & _
        dtpFecX.Value.ToShortDateString & " " & _
        dtpVenX.Value.ToShortDateString & ", " & strNumCli & " " & _
        strNomCli
        Registra_seguridad()
        Beep()
        End If
    End Sub
    ''' <summary>
    ''' Two independent positions of modVecCxc drive this. Position 6 keeps the CntCdx lines but
    ''' overwrites their name and description and zeroes both amounts. Position 5 deletes the CntPol
    ''' header and then its CntCdx lines. Both act only when connected and when a policy key is
    ''' present; if both flags are set, the cancel update runs before the deletes.
    ''' </summary>
    Private Sub Proceso_BorrarPoliza()
        If Mid(modVecCxc, 6, 1) = "1" Then
            'CXN NO
            If Len(strClavePol) <> 0 Then
                If modStaCnx = "1" Then
                    strDoc = "UPDATE CntCdx SET CntCdx_Nom = " & PreparaStr("C A N C E L A D O") & " ,CntCdx_Des = " & PreparaStr("C A N C E L A D O") & " ,CntCdx_Deb = " & PreparaStr(CDec(0)) & " ,CntCdx_Hab = " & PreparaStr(CDec(0)) & " WHERE CntCdx_Clave = " & PreparaStr(strClavePol)
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCnt)
                    strDatos = strDoc
                    Actualiza_datosCnt()
                    dapDoc.Dispose()
                End If
            End If
        End If
        If Mid(modVecCxc, 5, 1) = "1" Then
            'CNT SI
            If Len(strClavePol) <> 0 Then
                If modStaCnx = "1" Then
                    strDoc = "DELETE CntPol WHERE CntPol_Clave = " & PreparaStr(strClavePol)
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCnt)
                    strDatos = strDoc
                    Actualiza_datosCnt()
                    dapDoc.Dispose()
                    strDoc = "DELETE CntCdx WHERE CntCdx_Clave = " & PreparaStr(strClavePol)
                    dapDoc.DeleteCommand = New SqlCommand(strDoc, cnnBDCnt)
                    strDatos = strDoc
                    Actualiza_datosCnt()
                    dapDoc.Dispose()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same open-run-close pattern as Actualiza_datos, but on the accounting connection. It does
    ''' not touch bolFalloDatos, so callers carry on to their next statement after a reported error.
    ''' </summary>
    Private Sub Actualiza_datosCnt()
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCnt)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' For each row, the paid amount is the sum of aHab over the grouped CxcCdx rows for its key,
    ''' and the balance is aImp minus that sum. Example: aImp 1000 with credits of 300 and 200 gives
    ''' aAbo 500 and aSal 500.
    ''' </summary>
    Private Sub Calcular_Saldo()
        For intI = 0 To davDoc.Count - 1
            grdDoc.UnSelect(intI)
            Try
                ' Rows are read from the table by the same index used for the view, and the
                ' results are written back into those table rows.
                dr1 = dasDoc.Tables("tabDoc").Rows(intI)
                strClave = dr1("aCve")
                decCar = dr1("aImp")

                Calcular_DebHab()
                Try
                    dr2 = dasCdx.Tables("tabCdx").Rows(0)
                Catch ex As Exception
                End Try
                ' When the key has no CxcCdx rows, Compute returns DBNull, the conversion throws,
                ' and the paid amount falls back to 0.
                Try : decAbo = dasCdx.Tables("tabCdx").Compute("SUM(aHab)", "") : Catch ex As Exception : decAbo = 0 : End Try
                decSal = decCar - decAbo
            Catch ex As Exception
            End Try
            dr1("aAbo") = decAbo
            dr1("aSal") = decSal
        Next
    End Sub
    ''' <summary>
    ''' Groups CxcCdx by key, document and number and keeps only the groups for strClave, giving one
    ''' summed row per document/number pair. The Finally disposes the DataSet, and Calcular_Saldo
    ''' still reads the table filled here.
    ''' </summary>
    Private Sub Calcular_DebHab()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strCdx = "SELECT CxcCdx_Cve AS aCve, CxcCdx_Doc AS aDoc, " & _
            "CxcCdx_Num AS aNum, SUM(CxcCdx_Deb) AS aDeb, " & _
            "SUM(CxcCdx_Hab) AS aHab FROM CxcCdx GROUP BY cxcCdx_Cve, " & _
            "CxcCdx_Doc, CxcCdx_Num" & _
            " HAVING CxcCdx_Cve = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxc)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing on an empty view. Otherwise it filters, rebinds the grid to the filtered view
    ''' and refreshes the totals.
    ''' </summary>
    Private Sub Procesa_grid()
        If davDoc.Count > 0 Then
            Ejecuta_Proceso()
            grdDoc.DataSource = davDoc
            Exhibe_Totales()
        End If
    End Sub
    Private Sub Ejecuta_Proceso()
        ' Apostrophes are doubled so the name cannot end the RowFilter literal, and *, %, [ and ]
        ' typed by the user are bracketed so they match literally. The outer * wildcards match the
        ' text anywhere in aNom.
        strFilNombre = "(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')"
        ' The date filter includes the whole final day by comparing below the day after it, e.g.
        ' an end date of the 15th becomes aFec < the 16th.
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")
        strFilFecha = "(aFec >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & _
        " AND aFec < " & PreparaStr(dtpFechaFin.Value.AddDays(1).ToShortDateString) & ")"
        strFilCli = "(aCli = " & PreparaStr(txtCli.Text.Trim) & ")"
        strFilDoc = "(aDoc = " & PreparaStr(txtDoc.Text.Trim) & ")"
        strFilSal = ""
        strFiltro = ""
        ' Filter parts are joined with AND in a fixed order: name, client, date, document. The
        ' name part applies only when text was entered, and the client part only when its Val is
        ' nonzero, so "0" or text is ignored. The date range is always appended, so the filter is
        ' never empty.
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If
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
        If txtDoc.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilDoc
            Else
                strFiltro = strFiltro & " AND " & strFilDoc
            End If
        End If
        ' The same filter text is kept in modStrFiltro for use outside this method.
        davDoc.RowFilter = strFiltro
        modStrFiltro = strFiltro
        If IsNumeric(txtImp.Text) Then
            txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' The flag is cleared first so it reflects only this statement. The connection string is
    ''' reassigned and the connection opened for each call, then closed and disposed in Finally, so
    ''' no connection stays open between statements.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolFalloDatos = False
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            bolFalloDatos = True
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Locks the grid and the new/insert buttons so no other row can be picked while an edit is in
    ''' progress.
    ''' </summary>
    Private Sub Inactivar_campos()
        grdDoc.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub
    Private Sub Asigna_campos()
        '-------------------------------------------------------------------------------
        'Asigna a variable de modulo
        '-------------------------------------------------------------------------------
        modClaveDoc = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc").ToString.Trim
        ' Copies the selected row's number, client, name and credit amount into module-level
        ' variables. Like the click handler, it reads the view at the grid's current row index.
        modClaveNum = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNum").ToString.Trim
        modClaveCli = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCli").ToString.Trim
        modClaveNom = davDoc.Item(grdDoc.CurrentRowIndex).Item("aNom").ToString.Trim
        modClaveAbo = davDoc.Item(grdDoc.CurrentRowIndex).Item("aHab")
    End Sub
    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdDoc, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub


End Class
End Namespace
