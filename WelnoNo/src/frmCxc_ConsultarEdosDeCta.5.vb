' Loads customers into a grid and, for the current customer, their account movements with opening,
' charged, paid, balance and overdue totals. Exhibe_grid fills davCli from the customer table;
' Ejecuta_Proceso narrows it with a RowFilter built from the search boxes, and Exhibe_Totales sums
' the visible rows. Procesa_grid then opens the two receivables connections, and Exhibe_Cardex
' loads the current customer's movements through Exhibe_Movs and totals them in Exhibe_TotalesCdx.
' The methods pass data through form-level fields rather than parameters: davCli, davCdx, decCar,
' decAbo, strFechaG, strFilFecha and the mod* customer values. Leer_Cli and Leer_Zona each look up
' one row and leave their results in fields, and Inicializar_filtros resets the labels and filter
' boxes.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The connection string is assigned on every call because the same cnnBDOpe object is closed
    ''' and disposed in the Finally block at the end of each call.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' When mZon is "1", only customers whose zone equals one of mZon1 through mZon8 are
            ' loaded. Any other value loads every customer.
            If mZon = "1" Then
                ' The LEFT joins keep customers with no matching city or zone row, and those rows
                ' then carry null aNci, aEdo, aPai or aEmaZon. aIni through aVen are selected as
                ' literal zeros, so this query supplies no amounts for them.
                strCli = "SELECT OpeCli.OpeCli_Cve AS aCli, " & _
                    "OpeCli.OpeCli_Rfc AS aRfc, " & _
                    "OpeCli.OpeCli_Nom AS aNom, " & _
                    "OpeCli.OpeCli_Dom AS aDom, " & _
                    "OpeCli.OpeCli_Col AS aCol, " & _
                    "OpeCli.OpeCli_Ciu AS aCiu, " & _
                    "OpeCiu.OpeCiu_Ciu AS aNci, " & _
                    "OpeCiu.OpeCiu_Edo AS aEdo, " & _
                    "OpeCiu.OpeCiu_Pai AS aPai, " & _
                    "OpeCli.OpeCli_Cp AS aCp, " & _
                    "OpeCli.OpeCli_Tel AS aTel, " & _
                    "OpeCli.OpeCli_Fax AS aFax, " & _
                    "OpeCli.OpeCli_Ema AS aEma, " & _
                    "OpeCli.OpeCli_Fol AS aFol, " & _
                    "OpeCli.OpeCli_Cur AS aCur, " & _
                    "OpeCli.OpeCli_Gpo AS aGpo, " & _
                    "OpeCli.OpeCli_Sel AS aSel, " & _
                    "OpeCli.OpeCli_Tte AS aTte, " & _
                    "OpeCli.OpeCli_Top AS aTop, " & _
                    "OpeCli.OpeCli_Cta AS aCta, " & _
                    "OpeCli.OpeCli_CtaNom AS aCtaNom, " & _
                    "OpeCli.OpeCli_Ct2 AS aCt2, " & _
                    "OpeCli.OpeCli_Ct2Nom AS aCt2Nom, " & _
                    "OpeCli.OpeCli_TabPre AS aTabPre, " & _
                    "OpeCli.OpeCli_Dsc AS aDsc, " & _
                    "OpeCli.OpeCli_Dia AS aDia, " & _
                    "OpeCli.OpeCli_Cre AS aCre, " & _
                    "OpeCli.OpeCli_Zon AS aZon, " & _
                    "OpeCli.OpeCli_NomCom AS aNomCom, " & _
                    "OpeCli.OpeCli_Num AS aNum, " & _
                    "OpeCli.OpeCli_Mun AS aMun, " & _
                    "OpeCli.OpeCli_CC AS aCC, " & _
                    "OpeCli.OpeCli_Fam AS aFam, " & _
                    "OpeZon.OpeZon_Ema AS aEmaZon, " & _
                    "0.00 AS aIni, " & _
                    "0.00 AS aCar, " & _
                    "0.00 AS aAbo, " & _
                    "0.00 AS aSal, " & _
                    "0 as aNca, " & _
                    "0 as Nabo, " & _
                    "0.00 AS aPor, " & _
                    "0.00 AS aVen " & _
                    "FROM    OpeCli " & _
                    "LEFT OUTER JOIN OpeCiu ON OpeCli.OpeCli_Ciu = OpeCiu.OpeCiu_Cve " & _
                    "LEFT OUTER JOIN OpeZon ON OpeCli.OpeCli_Zon = OpeZon.OpeZon_Cve " & _
                    "WHERE OpeCli.OpeCli_Zon = " & PreparaStr(mZon1) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon2) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon3) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon4) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon5) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon6) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon7) & " OR " & _
                    "OpeCli.OpeCli_Zon = " & PreparaStr(mZon8) & " " & _
                    "ORDER BY aCli"
            Else
                ' These are the same columns and joins with no WHERE clause, so every customer row
                ' is returned, ordered by aCli.
                strCli = "SELECT OpeCli.OpeCli_Cve AS aCli, " & _
                    "OpeCli.OpeCli_Rfc AS aRfc, " & _
                    "OpeCli.OpeCli_Nom AS aNom, " & _
                    "OpeCli.OpeCli_Dom AS aDom, " & _
                    "OpeCli.OpeCli_Col AS aCol, " & _
                    "OpeCli.OpeCli_Ciu AS aCiu, " & _
                    "OpeCiu.OpeCiu_Ciu AS aNci, " & _
                    "OpeCiu.OpeCiu_Edo AS aEdo, " & _
                    "OpeCiu.OpeCiu_Pai AS aPai, " & _
                    "OpeCli.OpeCli_Cp AS aCp, " & _
                    "OpeCli.OpeCli_Tel AS aTel, " & _
                    "OpeCli.OpeCli_Fax AS aFax, " & _
                    "OpeCli.OpeCli_Ema AS aEma, " & _
                    "OpeCli.OpeCli_Fol AS aFol, " & _
                    "OpeCli.OpeCli_Cur AS aCur, " & _
                    "OpeCli.OpeCli_Gpo AS aGpo, " & _
                    "OpeCli.OpeCli_Sel AS aSel, " & _
                    "OpeCli.OpeCli_Tte AS aTte, " & _
                    "OpeCli.OpeCli_Top AS aTop, " & _
                    "OpeCli.OpeCli_Cta AS aCta, " & _
                    "OpeCli.OpeCli_CtaNom AS aCtaNom, " & _
                    "OpeCli.OpeCli_Ct2 AS aCt2, " & _
                    "OpeCli.OpeCli_Ct2Nom AS aCt2Nom, " & _
                    "OpeCli.OpeCli_TabPre AS aTabPre, " & _
                    "OpeCli.OpeCli_Dsc AS aDsc, " & _
                    "OpeCli.OpeCli_Dia AS aDia, " & _
                    "OpeCli.OpeCli_Cre AS aCre, " & _
                    "OpeCli.OpeCli_Zon AS aZon, " & _
                    "OpeCli.OpeCli_NomCom AS aNomCom, " & _
                    "OpeCli.OpeCli_Num AS aNum, " & _
                    "OpeCli.OpeCli_Mun AS aMun, " & _
                    "OpeCli.OpeCli_CC AS aCC, " & _
                    "OpeCli.OpeCli_Fam AS aFam, " & _
                    "OpeZon.OpeZon_Ema AS aEmaZon, " & _
                    "0.00 AS aIni, " & _
                    "0.00 AS aCar, " & _
                    "0.00 AS aAbo, " & _
                    "0.00 AS aSal, " & _
                    "0 as aNca, " & _
                    "0 as Nabo, " & _
                    "0.00 AS aPor, " & _
                    "0.00 AS aVen " & _
                    "FROM    OpeCli " & _
                    "LEFT OUTER JOIN OpeCiu ON OpeCli.OpeCli_Ciu = OpeCiu.OpeCiu_Cve " & _
                    "LEFT OUTER JOIN OpeZon ON OpeCli.OpeCli_Zon = OpeZon.OpeZon_Cve " & _
                    "ORDER BY aCli"
            End If
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            ' Fill puts the rows in table "tabCli". davCli is that table's DefaultView and is
            ' bound to grdCli, so a later RowFilter on davCli changes what the grid shows.
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")
            If Not dasCli Is Nothing Then
                davCli = New DataView
                davCli = dasCli.Tables("tabCli").DefaultView
                grdCli.DataSource = davCli
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' The count reflects davCli as freshly loaded, before Ejecuta_Proceso applies any filter.
        lblDocs.Text = Format(davCli.Count, "##0")
    End Sub
    ''' <summary>
    ''' Works on the grid's current row. An index of -1 means no row is current, and then nothing is
    ''' loaded or totalled. The row's values are copied into the mod* fields and into mCli and mEmp.
    ''' Exhibe_Movs queries by modClaveCli, so that field must be set before it is called.
    ''' </summary>
    Private Sub Exhibe_Cardex()
        If grdCli.CurrentRowIndex <> -1 Then
            grdCli.Select(grdCli.CurrentRowIndex)
            modClaveCli = davCli.Item(grdCli.CurrentRowIndex)("aCli").ToString.Trim
            mCli = modClaveCli
            modClaveNom = davCli.Item(grdCli.CurrentRowIndex)("aNom").ToString.Trim
            mEmp = modClaveNom
            modDom = davCli.Item(grdCli.CurrentRowIndex)("aDom").ToString.Trim
            modCol = davCli.Item(grdCli.CurrentRowIndex)("aCol").ToString.Trim
            modCiu = davCli.Item(grdCli.CurrentRowIndex)("aNci").ToString.Trim
            modCp = davCli.Item(grdCli.CurrentRowIndex)("aCp").ToString.Trim
            modFol = davCli.Item(grdCli.CurrentRowIndex)("aFol").ToString.Trim
            modCur = davCli.Item(grdCli.CurrentRowIndex)("aCur").ToString.Trim
            ' A null or non-numeric aCre or aDia makes the conversion throw, and the value then
            ' falls back to 0 credit or "0" days.
            Try
                modDecCred = CType(davCli.Item(grdCli.CurrentRowIndex)("aCre"), Decimal)
            Catch ex As Exception
                modDecCred = 0
            End Try
            Try
                modDias = CStr(CType(davCli.Item(grdCli.CurrentRowIndex)("aDia"), Integer))
            Catch ex As Exception
                modDias = CStr(0)
            End Try
            ' Exhibe_Movs must run first. It loads davCdx for the chosen range and sets
            ' strFilFecha, which the next lines replace with a before-start-date filter for
            ' Calcular_CarHab_Fecha.
            Exhibe_Movs()
            strFechaG = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString
            strFilFecha = "(aFec < " & PreparaStr(strFechaG) & ")"
            Calcular_CarHab_Fecha()
            ' The opening balance is the charges minus the payments left in decCar and decAbo by
            ' Calcular_CarHab_Fecha. For example, 1,500.00 charged and 900.00 paid give
            ' modDecSalIni 600.00.
            modDecSalIni = decCar - decAbo
            ' strFechaG is set to today's date immediately before Calcular_SaldoVencido, and its
            ' decCar and decAbo give the overdue amount. A negative difference is shown as 0.
            strFechaG = Format(Today.Date, "yyyyMMdd").ToString
            Calcular_SaldoVencido()
            modDecVenc = decCar - decAbo
            If modDecVenc < 0 Then modDecVenc = 0
            ' When chkVen is checked and something is overdue, each movement's aCve is re-summed
            ' over all of vwCdx, not only the chosen dates. For example, debits of 1,000 and
            ' credits of 400 give 600 > 0, so aSta becomes "0" and the row stays visible. Equal
            ' sums of 500 and 500 give "1", and the row is hidden by the filter.
            If chkVen.Checked = True AndAlso modDecVenc > 0 Then
                For intCdx = 0 To davCdx.Count - 1
                    ' Rows are addressed through grdCdx.CurrentRowIndex, so grid row i must be the
                    ' same row as davCdx item i.
                    grdCdx.CurrentRowIndex = intCdx
                    Try
                        strClave = CType(davCdx.Item(grdCdx.CurrentRowIndex)("aCve"), String)
                    Catch ex As Exception
                        strClave = ""
                    End Try
                    ' This query runs on cnnBDCxcSal, which must already be open. Procesa_grid
                    ' opens it before calling Exhibe_Cardex.
                    strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCve = " & PreparaStr(strClave)
                    cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
                    Try
                        Dim Res As Object
                        Res = cmdSum.ExecuteScalar
                        ' SUM over a key with no rows returns DBNull, which is taken as 0. A
                        ' failed query also yields 0.
                        If IsDBNull(Res) Then
                            decCar = 0
                        Else
                            decCar = Res
                        End If
                    Catch e As Exception
                        decCar = 0
                    End Try
                    strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCve = " & PreparaStr(strClave)
                    cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
                    Try
                        Dim Res As Object
                        Res = cmdSum.ExecuteScalar
                        If IsDBNull(Res) Then
                            decAbo = 0
                        Else
                            decAbo = Res
                        End If
                    Catch e As Exception
                        decAbo = 0
                    End Try
                    ' aSta is written into the loaded table rows, so the column must exist in the
                    ' vwCdx result.
                    If decCar - decAbo > 0 Then
                        davCdx.Item(grdCdx.CurrentRowIndex)("aSta") = "0"
                    Else
                        davCdx.Item(grdCdx.CurrentRowIndex)("aSta") = "1"
                    End If
                Next
                strFiltro = "(aSta = " & PreparaStr("0") & ")"
                davCdx.RowFilter = strFiltro
                grdCdx.DataSource = davCdx
            End If
            ' The totals cover davCdx after any aSta filter. With chkVen checked, only movements
            ' whose key still has a positive balance are counted.
            Exhibe_TotalesCdx()
        End If
    End Sub
    ''' <summary>
    ''' Runs on cnnBDCxcCdx, which it neither opens nor closes. The movements are those of
    ''' modClaveCli within the date range, and also limited to aGpo when txtLoc holds text.
    ''' </summary>
    Private Sub Exhibe_Movs()
        Try
            strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
            ' One day is added to the end date and the test is <. Movements during the end
            ' date then pass, and nothing dated on the following day does.
            strFecha2 = Format(dtpFechaFin.Value.Date.AddDays(1), "yyyyMMdd")
            strFilFecha = "(aFec >= " & PreparaStr(strFecha1) & " AND aFec < " & PreparaStr(strFecha2) & ")"
            ' Mid is 1-based, so this tests the 27th character of modVecCxc. When that character
            ' is "1", the query has no ORDER BY. Otherwise the rows come sorted by aCve, aNat and
            ' aFec.
            If Mid(modVecCxc, 27, 1) = "1" Then
                If txtLoc.Text <> "" Then
                    strFilLoc = "(aGpo = " & PreparaStr(txtLoc.Text) & ")"
                    strCdx = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(modClaveCli) & " AND " & strFilFecha & " AND " & strFilLoc
                Else
                    strCdx = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(modClaveCli) & " AND " & strFilFecha
                End If
            Else
                If txtLoc.Text <> "" Then
                    strFilLoc = "(aGpo = " & PreparaStr(txtLoc.Text) & ")"
                    strCdx = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(modClaveCli) & " AND " & strFilFecha & " AND " & strFilLoc & " ORDER BY aCve, aNat, aFec"
                Else
                    strCdx = "SELECT * FROM vwCdx WHERE aCli = " & PreparaStr(modClaveCli) & " AND " & strFilFecha & " ORDER BY aCve, aNat, aFec"
                End If
            End If
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxcCdx)
            dasCdx = New DataSet
            ' The rows go into "tabCdx", and davCdx becomes that table's DefaultView bound to
            ' grdCdx. Exhibe_Cardex later filters and totals this same view.
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up txtCli.Text in OpeCli through cnnBDOpeCli, which this method neither opens nor
    ''' closes. mCli, mEmp and bolExisteCli are cleared first, so a missing customer leaves them
    ''' empty and False.
    ''' </summary>
    Private Sub Leer_Cli()
        Try
            bolExisteCli = False
            intDias = 0
            mCli = ""
            mEmp = ""
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(txtCli.Text)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)

            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read() Then
                    Try
                        ' Columns are read by ordinal from SELECT *, so ordinals 2 and 9 depend on
                        ' the table's column order. A null or non-string value throws, and the
                        ' catch turns it into "".
                        strNomCli = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNomCli = ""
                    End Try
                    Try
                        strEmail1 = darCli.GetString(9).Trim
                    Catch ex As Exception
                        strEmail1 = ""
                    End Try
                    mCli = txtCli.Text
                    mEmp = strNomCli
                    ' bolExisteCli becomes True only after a row has actually been read.
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If Not cmdCli Is Nothing Then cmdCli.Dispose()
            dapCli.Dispose()
            ' The reader is closed in Finally, even after an error, so the connection can run its
            ' next command.
            If Not darCli Is Nothing Then darCli.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the zone strCveZon and leaves its ordinal-5 column in strEmaZon. The field is
    ''' cleared first, so a missing zone or a failed read leaves "". Unlike Leer_Cli, this method
    ''' opens and closes cnnBDOpe itself.
    ''' </summary>
    Private Sub Leer_Zona()
        strEmaZon = ""
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " & PreparaStr(strCveZon)
            cmdZon = New SqlCommand(strZon, cnnBDOpe)

            dapZon.SelectCommand = New SqlCommand(strZon, cnnBDOpe)
            darZon = cmdZon.ExecuteReader
            If darZon.HasRows Then
                If darZon.Read() Then
                    Try
                        strEmaZon = darZon.GetString(5).Trim
                    Catch ex As Exception
                        strEmaZon = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If Not cmdZon Is Nothing Then cmdZon.Dispose()
            dapZon.Dispose()
            If Not darZon Is Nothing Then darZon.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The order matters: filter, rebind, total, then open both receivables connections for the
    ''' cardex. Exhibe_Cardex reads the row that Exhibe_Totales leaves current, which is row 0 when
    ''' any row passes the filter. There is no Catch, so errors reach the caller, but Finally still
    ''' closes both connections.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdCli.DataSource = davCli
        Exhibe_Totales()
        Try
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
            cnnBDCxcSal.Open()
            Exhibe_Cardex()
        Finally
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
            cnnBDCxcSal.Close()
            cnnBDCxcSal.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each part joins the filter with AND only when its box has text. For example, a name "ab" and
    ''' a group "3" give "(aNom LIKE '*ab*') AND (aGpo = …)". An empty filter string shows every
    ''' row.
    ''' </summary>
    Private Sub Ejecuta_Proceso()
        ' Single quotes are doubled so a name containing one does not end the filter string early,
        ' and *, %, [ and ] are bracketed so they match literally.
        strFilNombre = "(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')"
        strFilCli = "(aCli = " & PreparaStr(txtCli.Text.Trim) & ")"
        strFilGpo = "(aGpo = " & PreparaStr(txtGpo.Text) & ")"
        ' txtSel gives a 1-based position in aSel. For example, "4" keeps rows whose fourth
        ' character of aSel is "1".
        strFilSel = "(SUBSTRING(aSel," & Val(txtSel.Text) & ",1) = " & PreparaStr(CStr(1)) & ")"
        strFilSal = ""
        ' Index 0 of cmbSigno means no amount filter. Any other choice uses its text as the
        ' comparison operator, for example ">" with 1000 keeps rows whose aSal is above 1000.
        If cmbSigno.SelectedIndex <> 0 Then
            If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
                ' Text that is not a number, such as a lone "-", adds no amount filter.
                strFilSal = "(aSal " & cmbSigno.Text & PreparaStr(CStr(CType(txtImp.Text, Decimal))) & ")"
            End If
        End If
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If
        ' Val returns 0 for "0", for empty text and for text that does not start with a number,
        ' and none of these add a customer filter.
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
        If txtGpo.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilGpo
            Else
                strFiltro = strFiltro & " AND " & strFilGpo
            End If
        End If
        If txtSel.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilSel
            Else
                strFiltro = strFiltro & " AND " & strFilSel
            End If
        End If
        davCli.RowFilter = strFiltro
        modStrFiltro = strFiltro
        ' The amount is reformatted only after the filter has been built from the typed text. For
        ' example, "1500" is shown as "1,500.00".
        If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
            txtImp.Text = Format(CType(txtImp.Text, Decimal), "#,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' Walks davCli by moving the grid's current row forward one step per pass and reading the row
    ''' at that index. The totals are reset first, so repeated calls do not accumulate.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotIni = 0
        decTotDeb = 0
        decTotHab = 0
        decTotSal = 0
        decTotVen = 0
        If davCli.Count > 0 Then
            grdCli.CurrentRowIndex = 0
        End If
        For intI = 0 To davCli.Count - 1
            decTotIni = decTotIni + CType(davCli.Item(grdCli.CurrentRowIndex)("aIni"), Decimal)
            decTotDeb = decTotDeb + CType(davCli.Item(grdCli.CurrentRowIndex)("aCar"), Decimal)
            decTotHab = decTotHab + CType(davCli.Item(grdCli.CurrentRowIndex)("aAbo"), Decimal)
            decTotSal = decTotSal + CType(davCli.Item(grdCli.CurrentRowIndex)("aSal"), Decimal)
            decTotVen = decTotVen + CType(davCli.Item(grdCli.CurrentRowIndex)("aVen"), Decimal)
            grdCli.UnSelect(grdCli.CurrentRowIndex)
            grdCli.CurrentRowIndex = intI + 1
        Next
        If decTotVen < 0 Then decTotVen = 0
        ' The summed aSal is replaced by opening plus charges minus payments. For example, 100 +
        ' 50 − 30 gives 120.
        decTotSal = decTotIni + decTotDeb - decTotHab
        ' lblPorcTot is the share of the grand balance DecSalTot, as its tooltip says.
        If decTotSal > 0 AndAlso DecSalTot > 0 Then
            ' Both values must be positive, which also avoids division by zero. For example, 250
            ' of a grand balance of 1,000 shows 25.0.
            decPorcTot = (decTotSal / DecSalTot) * 100
        Else
            decPorcTot = 0
        End If
        lblDocs.Text = Format(davCli.Count, "##0")
        lblIni.Text = Format(decTotIni, "#,##0.00")
        lblCar.Text = Format(decTotDeb, "#,##0.00")
        lblAbo.Text = Format(decTotHab, "#,##0.00")
        lblSal.Text = Format(decTotSal, "#,##0.00")
        lblVen.Text = Format(decTotVen, "#,##0.00")
        lblPorcTot.Text = Format(decPorcTot, "##0.0")
        If decTotSal < 0 Then
            lblSal.ForeColor = System.Drawing.Color.Red
        Else
            lblSal.ForeColor = System.Drawing.Color.Black
        End If
        ' The grid is left on row 0 so Exhibe_Cardex has a current customer. With no rows,
        ' CalcularToolStripButton1 is disabled.
        If davCli.Count > 0 Then
            grdCli.CurrentRowIndex = 0
            CalcularToolStripButton1.Enabled = True
        Else
            CalcularToolStripButton1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Sums aDeb and aHab over the visible movements, then adds them to modDecSalIni. For example,
    ''' 600 + 400 − 250 gives a balance of 750. The overdue label shows modDecVenc from
    ''' Exhibe_Cardex, not a sum over the rows.
    ''' </summary>
    Private Sub Exhibe_TotalesCdx()
        decTotDeb = 0
        decTotHab = 0
        decTotSal = 0
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
        End If
        For intI = 0 To davCdx.Count - 1
            decTotDeb = decTotDeb + CType(davCdx.Item(grdCdx.CurrentRowIndex)("aDeb"), Decimal)
            decTotHab = decTotHab + CType(davCdx.Item(grdCdx.CurrentRowIndex)("aHab"), Decimal)
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
            grdCdx.CurrentRowIndex = intI + 1
        Next
        decTotSal = modDecSalIni + decTotDeb - decTotHab
        lblMovs.Text = Format(davCdx.Count, "##0")
        lblIniCdx.Text = Format(modDecSalIni, "#,##0.00")
        lblCarCdx.Text = Format(decTotDeb, "#,##0.00")
        lblAboCdx.Text = Format(decTotHab, "#,##0.00")
        lblSalCdx.Text = Format(decTotSal, "#,##0.00")
        lblVenCdx.Text = Format(modDecVenc, "#,##0.00")
        If decTotSal < 0 Then
            lblSalCdx.ForeColor = System.Drawing.Color.Red
        Else
            lblSalCdx.ForeColor = System.Drawing.Color.Black
        End If
        ' Printing is enabled when movements exist. With no movements in the range, it is still
        ' enabled when the resulting balance is positive, so a customer carrying a balance can be
        ' printed.
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = 0
            ImprimirToolStripButton.Enabled = True
        Else
            If decTotSal > 0 Then
                ImprimirToolStripButton.Enabled = True
            Else
                ImprimirToolStripButton.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The labels and search boxes are blanked. The group, selection, sign and amount boxes are
    ''' instead restored from modstrGpo, modstrSel, modintSigno and moddecImp, and Limite_Fechas
    ''' runs last.
    ''' </summary>
    Private Sub Inicializar_filtros()
        lblIni.Text = ""
        lblCar.Text = ""
        lblAbo.Text = ""
        lblSal.Text = ""
        lblVen.Text = ""
        lblIniCdx.Text = ""
        lblCarCdx.Text = ""
        lblAboCdx.Text = ""
        lblSalCdx.Text = ""
        lblVenCdx.Text = ""
        txtNombre.Text = ""
        txtCli.Text = ""
        txtLoc.Text = ""
        lblNomLoc.Text = ""
        txtGpo.Text = modstrGpo
        txtSel.Text = modstrSel
        cmbSigno.SelectedIndex = modintSigno
        txtImp.Text = CStr(moddecImp)
        chkImpTodo.Checked = False
        chkVen.Checked = False
        chkPdf.Checked = False
        chkEma.Checked = False
        Limite_Fechas()
    End Sub
End Class
End Namespace
