' Shows a filterable list of invoice rows loaded from the vwRfcFacturas view and lets the user
' pick one by double-click, which stores its invoice number and date in shared module variables
' and closes the form. On load, Exhibe_grid fills one DataTable whose default view feeds the grid.
' Each later change to a filter control runs Procesa_grid, which rebuilds a DataView RowFilter
' string, applies it, publishes it in modStrFiltro and recomputes totals over the same table with
' that filter. The bLoad flag silences the change handlers while controls are being initialised.
' Separate helpers look up concept and event records through their own SQL connections, build
' their queries with PreparaStr, and report results through shared fields such as bolExiste.
Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_FacturasDetalle
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each database routine opens, closes and disposes one of these connections; cnnBDRFCEve is
    ''' opened by Cargar_Eventos and reused by every Leer_Evento call it makes.
    ''' </summary>
    Private cnnBDRFC As New System.Data.SqlClient.SqlConnection
    Private cnnBDRFCfac As New System.Data.SqlClient.SqlConnection
    Private cnnBDRFCCdx2 As New System.Data.SqlClient.SqlConnection
    Private cnnBDRFCCdx3 As New System.Data.SqlClient.SqlConnection
    Private cnnBDRFCEve As New System.Data.SqlClient.SqlConnection
    Private cnnBDCatEve As New System.Data.SqlClient.SqlConnection
    Private dapConceptos As New SqlDataAdapter
    Private darConceptos As SqlDataReader
    Private dasConceptos As New DataSet
    Private cmdConceptos As New SqlCommand
    Private strConceptos As String
    Private dapCdx As New System.Data.SqlClient.SqlDataAdapter
    Private dasCdx As New DataSet
    Private cmdCdx As New SqlCommand
    Private strCdx As String
    ''' <summary>
    ''' Becomes the default view of datCdx in Exhibe_grid; its RowFilter is the current screen
    ''' filter, and grid row indexes are read against it.
    ''' </summary>
    Private davCdx As New DataView
    ''' <summary>
    ''' Same table that davCdx views; Calcula_totales runs Compute on it with strFiltro, so the sums
    ''' cover exactly the rows the view shows.
    ''' </summary>
    Private datCdx As New DataTable
    Private dapCdx2 As New System.Data.SqlClient.SqlDataAdapter
    Private dasCdx2 As New DataSet
    Private cmdCdx2 As New SqlCommand
    Private strCdx2 As String
    Private davCdx2 As New DataView
    Private datCdx2 As New DataTable
    Private dapCdx3 As New System.Data.SqlClient.SqlDataAdapter
    Private dasCdx3 As New DataSet
    Private cmdCdx3 As New SqlCommand
    Private strCdx3 As String
    Private davCdx3 As New DataView
    Private datCdx3 As New DataTable
    Private dapEve As New System.Data.SqlClient.SqlDataAdapter
    Private dasEve As New DataSet
    Private darEve As SqlDataReader
    Private cmdEve As New SqlCommand
    Private strEve As String
    Private davEve As New DataView
    Private datEve As New DataTable
    Private dapCatEve As New System.Data.SqlClient.SqlDataAdapter
    Private dasCatEve As New DataSet
    Private darCatEve As SqlDataReader
    Private cmdCatEve As New SqlCommand
    Private strCatEve As String
    Private davCatEve As New DataView
    Private datCatEve As New DataTable
    Private cnnBDRFCFec As New System.Data.SqlClient.SqlConnection
    Private cmdRfc As SqlCommand
    Private strRfc As String
    Private datFecha1 As Date
    Private datFecha2 As Date
    ''' <summary>
    ''' Filter expression last built by Ejecuta_Proceso or Asigna_strFiltro, reused as the Compute
    ''' filter in Calcula_totales.
    ''' </summary>
    Private strFiltro As String
    Private intI As Integer
    Private intJ As Integer
    Private intRenglon As Integer = -1
    Private intCol As Integer = -1
    Private intColAnt As Integer = -1
    Private strColSort As String
    ''' <summary>
    ''' Running sums by slot: 1 subtotal, 2 IVA, 3 total, 4 propina, 5 aIepNet; slot 0 is not
    ''' touched.
    ''' </summary>
    Private decTot(10) As Decimal
    Private intMax As Integer = 10
    Private ctrStrTot(10) As String
    Private strFilFecha As String
    Private strFilFactura As String
    Private strFilRfc As String
    Private strFilTotal As String
    Private strFilCiudad As String
    Private strFilStatus As String
    Private strFactura As String
    Private strTipo As String
    Private strFilMetPag As String
    Private decSubTotal As Decimal
    Private decIva As Decimal
    Private decTotal As Decimal
    Private decTotFac As Decimal
    Private decTotN As Decimal
    Private strImpIni As String
    Private strImpFin As String
    Private strFacIni As String
    Private strFacFin As String
    ''' <summary>
    ''' Statements assigned to strFac before Localizar_Factura runs; their scalar results become the
    ''' default invoice range.
    ''' </summary>
    Private strFacMin As String = "EXEC dbo.sp_Min_Facturas"
    Private strFacMax As String = "EXEC dbo.sp_Max_Facturas"
    Private cmdFac As New SqlCommand
    Private strFac As String
    Private strFecha1 As String
    Private strFecha2 As String
    Private intFacMin As Integer
    Private intFacMax As Integer
    Private intFac As Integer
    ''' <summary>
    ''' While True, every filter-control change handler skips Procesa_grid, so initialising controls
    ''' does not refilter on each assignment.
    ''' </summary>
    Private bLoad As Boolean = True
    ''' <summary>
    ''' Set by Leer_Evento and Leer_Evento2 to report whether the last lookup read a row; callers
    ''' test it right after the call.
    ''' </summary>
    Private bolExiste As Boolean
    Private datFecEve As Date
    Private datFecEveX As Date
    Private datFecTkt As Date
    Private strNomEve As String
    Private strLocEve As String
    Private strNumEve As String
    Private strFecTkt As String
    Private strLocEveX As String
    Private strTem As String
    Private strFechaG As String
    Private strMulTkt As String
    Private strEveX As String
    Private strFilConCre As String
    Private strFilLoc As String

    Private Sub frmRfc_FacturasDetalle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears the shared strings first so values left from an earlier use of the form do not
        ' carry into this one.
        modStrFiltro = ""
        modStrSort = ""
        modStrFactura = ""
        Tool_tips()
        ' Carga_Combo and Inicializar_campos change control values; with bLoad set, their change
        ' events do not refilter a grid that has no data yet.
        bLoad = True
        Carga_Combo()
        Inicializar_campos()
        bLoad = False
        ' Data is loaded only after the controls hold their defaults; one Procesa_grid then
        ' applies the full filter and totals.
        Exhibe_grid()
        Procesa_grid()

        ' bLoad is already False, so this assignment fires cmbStaFac_SelectedIndexChanged and
        ' refilters to aTipo 'F' rows; disabling the combo stops the user from widening it.
        If mSoloFac = 1 Then
            cmbStaFac.SelectedIndex = 1
            cmbStaFac.Enabled = False
        End If
        ' The 49th character of mVecRfc decides whether the event checkbox is offered; any other
        ' value, including the empty result Mid gives for a shorter string, hides it.
        If Mid(mVecRfc, 49, 1) = "1" Then
            chkEve.Visible = True
        Else
            chkEve.Visible = False
        End If
        txtEve.Text = ""
        chkEve.Checked = False

        Dim c_Resize As New claseResizeForm
        c_Resize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCdx
        c_Resize.ResizeGrid()
        Me.CenterToScreen()

        '------Logo---
        Dim c_logo As New claseLogoSierra()
        c_logo.clase_ExhibeLogo()
        ' Logo and icon failures are swallowed so a missing image does not stop the form from
        ' opening.
        Try
            PicLogo.Image = c_logo.clase_picLogo1c
        Catch exc As Exception

        End Try
        Try
            Me.Icon = c_logo.clase_icon
        Catch exc As Exception
        End Try
        txtRfc.Focus()
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        ' CurrentRowIndex is -1 when the grid has no current row; otherwise the whole current row
        ' is highlighted.
        If grdCdx.CurrentRowIndex = -1 Then
        Else
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCdx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick
        If grdCdx.CurrentRowIndex = -1 Then
        Else
            ' The grid row index is used directly against davCdx because the grid is bound to that
            ' same view.
            modStrFactura = davCdx(grdCdx.CurrentRowIndex).Item("aFactura").ToString().Trim
            Try
                ' A missing or non-date aFecha falls back to today instead of blocking the
                ' selection; the form then closes with both shared values set.
                mdatFecFac = CType(davCdx(grdCdx.CurrentRowIndex).Item("aFecha"), Date)
            Catch ex As Exception
                mdatFecFac = Today.Date
            End Try

            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' For each row visible in davCdx, finds the RfcEve record for the row's locale and ticket date
    ''' and writes its locale, event number and ticket date into aLoc, aEve and aFecTkt2. The
    ''' connection is opened once here and stays open across all Leer_Evento calls, which use it
    ''' without opening or closing it.
    ''' </summary>
    Private Sub Cargar_Eventos()
        cnnBDRFCEve.ConnectionString = (modstrcnnBDRfc)
        cnnBDRFCEve.Open()

        For intI = 0 To davCdx.Count - 1
            Try
                strTem = davCdx(intI).Item("aFeAdu")
            Catch exc0 As Exception
                strTem = ""
            End Try

            Try
                ' The locale is the fourth character of aFeAdu; an empty result becomes NULL
                ' through PreparaStr, and an equality test against NULL matches no row under
                ' standard SQL null handling.
                strLocEveX = Mid(strTem, 4, 1)
            Catch exc0 As Exception
                strLocEveX = ""
            End Try

            Try
                datFecTkt = CType(davCdx(intI).Item("aFecTkt"), Date)
            Catch exc As Exception
                datFecTkt = Today.Date
            End Try

            ' Event dates are matched as eight-digit yyyyMMdd text built from the ticket date; a
            ' missing ticket date falls back to today.
            strFechaG = Format(datFecTkt, "yyyyMMdd").ToString()

            Try
                strMulTkt = davCdx(intI).Item("aMulTkt")
            Catch exc As Exception
                strMulTkt = "0"
            End Try


            Call Leer_Evento()
            ' With no event on the ticket date, steps back one day at a time for up to 30 days: a
            ' ticket on day D is tried against D, D-1 … D-30, at most 31 lookups, stopping at the
            ' first hit.
            If Not bolExiste Then
                datFecEveX = datFecTkt
                For intJ = 1 To 30
                    datFecEveX = datFecEveX.AddDays(-1)
                    strFechaG = Format(datFecEveX, "yyyyMMdd").ToString()
                    Leer_Evento()
                    If bolExiste = True Then
                        Exit For
                    End If
                Next intJ
                ' strFecTkt keeps the ticket's own date even when the match came from an earlier
                ' day; on no match all three outputs are blanked, because Leer_Evento leaves them
                ' unchanged when it finds nothing and they would otherwise carry over from the
                ' previous row.
                If Not bolExiste Then
                    strFecTkt = ""
                    strLocEve = ""
                    strNumEve = ""
                Else
                    strFecTkt = datFecTkt.ToShortDateString()
                End If

            Else
                strFecTkt = datFecTkt.ToShortDateString()

            End If

            ' Each write is guarded so that a failure on one column does not stop the loop.
            Try
                davCdx(intI).Item("aLoc") = strLocEve
            Catch exc0 As Exception

            End Try

            Try
                davCdx(intI).Item("aEve") = strNumEve
            Catch exc0 As Exception

            End Try

            Try
                davCdx(intI).Item("aFecTkt2") = strFecTkt
            Catch exc5 As Exception

            End Try
            ' Rows whose aMulTkt reads "1" get an "M_" prefix on aNombre; an unreadable flag
            ' counts as "0".
            If strMulTkt = "1" Then
                davCdx(intI).Item("aNombre") = "M_" & davCdx(intI).Item("aNombre")
            End If


        Next intI
        cnnBDRFCEve.Close()
        cnnBDRFCEve.Dispose()

    End Sub

    ''' <summary>
    ''' Looks up an event by the shared strLocEveX and strFechaG on the already open cnnBDRFCEve
    ''' and, on a hit, fills strNumEve, datFecEve, strLocEve and strNomEve from the first four
    ''' columns in that order. bolExiste is cleared first so an empty or failed query reports no
    ''' match.
    ''' </summary>
    Private Sub Leer_Evento()
        Try
            bolExiste = False
            strEve = "SELECT * FROM RfcEve WHERE RfcEve_Loc = " & PreparaStr(strLocEveX) & " AND " & _
            "RfcEve_Fec = " & PreparaStr(strFechaG)
            cmdEve = New SqlCommand(strEve, cnnBDRFCEve)
            dapEve.SelectCommand = New System.Data.SqlClient.SqlCommand(strEve, cnnBDRFCEve)
            darEve = cmdEve.ExecuteReader

            If darEve.HasRows Then
                If darEve.Read Then
                    Try
                        strNumEve = darEve.GetString(0).Trim
                    Catch ex As Exception
                        strNumEve = ""
                    End Try
                    Try
                        datFecEve = darEve.GetDateTime(1)
                    Catch exc As Exception
                        datFecEve = Today.Date
                    End Try

                    Try
                        ' CInt and back to String drops leading zeros, so "007" becomes "7";
                        ' non-numeric text leaves strLocEve empty.
                        strLocEve = CType(CInt(darEve.GetString(2).Trim), String)
                    Catch ex As Exception
                        strLocEve = ""
                    End Try
                    Try
                        strNomEve = (darEve.GetString(3).Trim)
                    Catch ex As Exception
                        strNomEve = ""
                    End Try
                    bolExiste = True
                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())

        Finally
            ' Only the command, adapter and reader are released; the connection stays open for the
            ' caller's next lookup.
            cmdEve.Dispose()
            dapEve.Dispose()
            darEve.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets signs across every row of the view: rows with aTipo "N" get a negative subtotal, IVA
    ''' and total, and all others positive ones, with the total recomputed as subtotal plus IVA. An
    ''' N row with subtotal 100 and IVA 16 becomes -100, -16, -116. It negates whatever is stored,
    ''' so a second pass over the same N rows turns them positive again.
    ''' </summary>
    Private Sub Carga_Subtotal4()
        If davCdx.Count > 0 Then
            intMax = davCdx.Count
            For intI = 0 To davCdx.Count - 1
                ' Moves the grid's current row so the reads below, which index by CurrentRowIndex,
                ' address row intI, then clears any highlight on it.
                grdCdx.CurrentRowIndex = intI
                Try
                    grdCdx.UnSelect(intI)
                Catch exc As Exception

                End Try
                Try
                    strFactura = davCdx(grdCdx.CurrentRowIndex).Item("aFactura").ToString().Trim
                Catch ex As Exception
                    strFactura = ""
                End Try

                Try
                    decSubTotal = CType(davCdx(grdCdx.CurrentRowIndex).Item("aSubtotal"), Decimal)
                Catch ex As Exception
                    decSubTotal = 0
                End Try

                Try
                    decIva = CType(davCdx(grdCdx.CurrentRowIndex).Item("aIva"), Decimal)
                Catch ex As Exception
                    decIva = 0
                End Try

                Try
                    strTipo = davCdx(grdCdx.CurrentRowIndex).Item("aTipo").ToString().Trim
                Catch ex As Exception
                    strTipo = ""
                End Try
                If strTipo = "N" Then
                    davCdx(grdCdx.CurrentRowIndex).Item("aSubtotal") = -decSubTotal
                    davCdx(grdCdx.CurrentRowIndex).Item("aIva") = -decIva
                    davCdx(grdCdx.CurrentRowIndex).Item("aTotal") = -(decSubTotal + decIva)
                Else
                    davCdx(grdCdx.CurrentRowIndex).Item("aSubtotal") = decSubTotal
                    davCdx(grdCdx.CurrentRowIndex).Item("aIva") = decIva
                    davCdx(grdCdx.CurrentRowIndex).Item("aTotal") = decSubTotal + decIva
                End If

            Next intI
        End If

    End Sub

    ''' <summary>
    ''' Each filter control's change handler follows this pattern: skip while bLoad is set,
    ''' otherwise rebuild the filter and totals.
    ''' </summary>
    Private Sub txtRfc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRfc.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub txtCiudad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCiudad.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub txtFacIni_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacIni.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub txtFacFin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacFin.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub txtImpIni_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImpIni.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub txtImpFin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImpFin.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub cmbStaFac_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStaFac.SelectedIndexChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    ''' <summary>
    ''' Applies the client key held in modClaveRfc, then moves focus on to the city box.
    ''' </summary>
    Private Sub cmnuClientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuClientes.Click
        Proceso_consultaClientes()
        txtCiudad.Focus()
    End Sub

    Private Sub cmnuCiudades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuCiudades.Click
        Proceso_consultaCiudades()
        txtFacIni.Focus()
    End Sub

    Private Sub Proceso_consultaClientes()
        ' With no key, the RFC box only gets focus; otherwise setting its text already fires
        ' txtRfc_TextChanged, and Procesa_grid then runs once more.
        If modClaveRfc = "" Then
            txtRfc.Focus()
        Else
            txtRfc.Text = modClaveRfc
            Procesa_grid()
        End If
    End Sub
    Private Sub Proceso_consultaCiudades()

    End Sub

    ''' <summary>
    ''' Rebuilds and applies the filter, then rebinds the grid to davCdx so it shows the new
    ''' RowFilter.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdCdx.DataSource = davCdx
    End Sub

    ''' <summary>
    ''' Builds a DataView RowFilter from every filter control, applies it to davCdx, publishes it in
    ''' modStrFiltro and refreshes the totals. The date, invoice and amount ranges are always
    ''' included; each other clause is added only when its control holds a value. With RFC "ABC" and
    ''' all else at defaults, the three range clauses are followed by " AND (aRfc LIKE 'ABC*')".
    ''' </summary>
    Private Sub Ejecuta_Proceso()
        ' In filter expressions a trailing * is a wildcard, so the typed text matches as a prefix.
        strFilRfc = "(aRfc LIKE " & PreparaStr(txtRfc.Text & "*") & ")"
        strFilCiudad = "(aCiudad LIKE " & PreparaStr(txtCiudad.Text & "*") & ")"
        ' The payment code is the first two characters of the selected item, so "04 Tarjeta de
        ' crédito" gives '04'.
        strFilMetPag = "(aMetPag = " & PreparaStr(Mid(cmbForPag.SelectedItem, 1, 2)) & ")"
        ' This value is always replaced by the cmbCc Select Case below.
        strFilConCre = "(aCreCon = " & PreparaStr(cmbForPag.SelectedIndex) & ")"
        strFilLoc = "(aLocPdv = " & PreparaStr(txtLoc.Text) & ")"

        ' Indexes 0 to 2 filter aTipo on 'Z', 'F' or 'N', index 3 filters aSfg on '1', and index 4
        ' adds no status clause; any other index keeps the previous strFilStatus.
        Select Case cmbStaFac.SelectedIndex
            Case 0
                strFilStatus = "(aTipo = " & PreparaStr("Z") & ")"
            Case 1
                strFilStatus = "(aTipo = " & PreparaStr("F") & ")"
            Case 2
                strFilStatus = "(aTipo = " & PreparaStr("N") & ")"
            Case 3
                strFilStatus = "(aSfg = " & PreparaStr("1") & ")"
            Case 4
                strFilStatus = ""
        End Select

        Select Case cmbCc.SelectedIndex
            Case 0
                strFilConCre = "(aCreCon = " & PreparaStr("0") & ")"
            Case 1
                strFilConCre = "(aCreCon = " & PreparaStr("1") & ")"
            Case Else
                strFilConCre = ""
        End Select

        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString()
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd").ToString()
        ' The end bound adds 23:59:59 so rows timed during the last selected day are still
        ' included; both dates use the current culture's short date format.
        strFilFecha = "(aFecha >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & " AND " & _
        "aFecha <= " & PreparaStr(dtpFechaFin.Value.ToShortDateString & " 23:59:59") & ")"

        ' Blank bounds open the invoice range from '0' to eight nines.
        If Len(txtFacIni.Text) = 0 Then
            strFacIni = "0"
        Else
            strFacIni = txtFacIni.Text
        End If

        If Len(txtFacFin.Text) = 0 Then
            strFacFin = StrDup(8, "9")
        Else
            strFacFin = txtFacFin.Text
        End If

        strFilFactura = "(aFactura >= " & PreparaStr(strFacIni) & " AND aFactura <= " & PreparaStr(strFacFin) & ")"

        Dim decImp As Decimal
        ' Blank or non-numeric amounts fall back to 0 and twelve nines, so typing "12a" in the
        ' start box behaves as if it were empty.
        If Len(txtImpIni.Text) = 0 OrElse Not Decimal.TryParse(txtImpIni.Text, decImp) Then
            strImpIni = "0"
        Else
            strImpIni = txtImpIni.Text
        End If

        If Len(txtImpFin.Text) = 0 OrElse Not Decimal.TryParse(txtImpFin.Text, decImp) Then
            strImpFin = StrDup(12, "9")
        Else
            strImpFin = txtImpFin.Text
        End If
        strFilTotal = "(aTotal >= " & PreparaStr(strImpIni) & " AND aTotal <= " & PreparaStr(strImpFin) & ")"
        strFiltro = ""

        ' These three range clauses are always present, so strFiltro is never empty and each later
        ' clause can be appended with " AND ".
        strFiltro = strFilFecha & " AND " & strFilFactura & " AND " & strFilTotal

        If Len(txtRfc.Text.Trim) > 0 Then
            strFiltro = strFiltro & " AND " & strFilRfc
        End If
        If Len(txtCiudad.Text) > 0 Then
            strFiltro = strFiltro & " AND " & strFilCiudad
        End If
        If strFilStatus <> "" Then
            If Len(strFilStatus) > 0 Then
                strFiltro = strFiltro & " AND " & strFilStatus
            End If
        End If
        If cmbForPag.SelectedIndex <> 0 Then
            strFiltro = strFiltro & " AND " & strFilMetPag
        End If
        If cmbCc.SelectedIndex <> 2 Then
            strFiltro = strFiltro & " AND " & strFilConCre
        End If
        If txtLoc.Text <> "" Then
            strFiltro = strFiltro & " AND " & strFilLoc
        End If

        ' The totals below reuse strFiltro, so they must run after it is complete.
        davCdx.RowFilter = strFiltro
        modStrFiltro = strFiltro
        Inicializa_Totales()
        Calcula_totales()
        Exhibe_Totales()

    End Sub

    ''' <summary>
    ''' Builds the same date, invoice, amount, RFC and city clauses as Ejecuta_Proceso and appends
    ''' whatever strFilStatus was last set. It leaves out the payment method, credit and locale
    ''' clauses, does not check that amounts are numeric, and does not apply the result; it only
    ''' leaves it in strFiltro.
    ''' </summary>
    Private Sub Asigna_strFiltro()
        strFilRfc = "(aRfc LIKE " & PreparaStr(txtRfc.Text & "*") & ")"
        strFilCiudad = "(aCiudad LIKE " & PreparaStr(txtCiudad.Text & "*") & ")"
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString()
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd").ToString()
        strFilFecha = "(aFecha >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & " AND " & _
        "aFecha <= " & PreparaStr(dtpFechaFin.Value.ToShortDateString & " 23:59:59") & ")"

        If Len(txtFacIni.Text) = 0 Then
            strFacIni = "0"
        Else
            strFacIni = txtFacIni.Text
        End If

        If Len(txtFacFin.Text) = 0 Then
            strFacFin = StrDup(8, "9")
        Else
            strFacFin = txtFacFin.Text
        End If

        strFilFactura = "(aFactura >= " & PreparaStr(strFacIni) & " AND aFactura <= " & PreparaStr(strFacFin) & ")"

        If Len(txtImpIni.Text) = 0 Then
            strImpIni = "0"
        Else
            strImpIni = txtImpIni.Text
        End If

        If Len(txtImpFin.Text) = 0 Then
            strImpFin = StrDup(12, "9")
        Else
            strImpFin = txtImpFin.Text
        End If
        strFilTotal = "(aTotal >= " & PreparaStr(strImpIni) & " AND aTotal <= " & PreparaStr(strImpFin) & ")"
        strFiltro = ""

        strFiltro = strFilFecha & " AND " & strFilFactura & " AND " & strFilTotal

        If Len(txtRfc.Text.Trim) > 0 Then
            strFiltro = strFiltro & " AND " & strFilRfc
        End If
        If Len(txtCiudad.Text) > 0 Then
            strFiltro = strFiltro & " AND " & strFilCiudad
        End If
        If Len(strFilStatus) > 0 Then
            strFiltro = strFiltro & " AND " & strFilStatus
        End If
    End Sub
    ''' <summary>
    ''' intJ takes the visible row count, and each sum runs Compute over the whole table with
    ''' strFiltro, so the totals match the filtered view. When no row matches, SUM returns DBNull
    ''' and the cast throws; the catch then leaves that slot and every later one at the zero
    ''' Inicializa_tot set, because the sums run in sequence.
    ''' </summary>
    Private Sub Calcula_totales()
        Inicializa_tot()
        intJ = davCdx.Count
        If datCdx.Rows.Count > 0 Then

            Try
                decTot(1) = CType(datCdx.Compute("SUM(aSubtotal)", strFiltro), Decimal)
                decTot(2) = CType(datCdx.Compute("SUM(aIva)", strFiltro), Decimal)
                decTot(5) = CType(datCdx.Compute("SUM(aIepNet)", strFiltro), Decimal)
                decTot(3) = CType(datCdx.Compute("SUM(aTotal)", strFiltro), Decimal)
                decTot(4) = CType(datCdx.Compute("SUM(aPropina)", strFiltro), Decimal)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Shows the row count and the five sums; slot 5 (aIepNet) goes to the IEPS label.
    ''' </summary>
    Private Sub Exhibe_Totales()
        lblRegistros.Text = Format(intJ, "###0").ToString()
        lblSubtotal.Text = Format(decTot(1), "#,##0.00").ToString()
        lblIeps.Text = Format(decTot(5), "#,##0.00").ToString()
        lblIva.Text = Format(decTot(2), "#,##0.00").ToString()
        lblTotal.Text = Format(decTot(3), "#,##0.00").ToString()
        lblPropina.Text = Format(decTot(4), "#,##0.00").ToString()
    End Sub

    ''' <summary>
    ''' Blanks the total labels; Ejecuta_Proceso refills them right after through Exhibe_Totales.
    ''' </summary>
    Private Sub Inicializa_Totales()
        lblRegistros.Text = ""
        lblSubtotal.Text = ""
        lblIva.Text = ""
        lblIeps.Text = ""
        lblTotal.Text = ""
        lblPropina.Text = ""
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdCdx, "Doble click en registro para insertar" & ControlChars.Cr & "Click en columna para ordenar")
    End Sub

    ''' <summary>
    ''' Loads rows of types F, N and Z from vwRfcFacturas into table tblGrid, limited to client mCli
    ''' when mRecEle is 1. datCdx and davCdx both point at that table, so filtering and Compute work
    ''' on the same data. A load error is shown in a message box.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDRFC.ConnectionString = modstrcnnBDRfc
            cnnBDRFC.Open()

            Select Case mRecEle
                Case 0
                    strCdx = "SELECT * FROM vwRfcFacturas WHERE aTipo = " & PreparaStr("F") & " OR aTipo = " & PreparaStr("N") & " OR aTipo = " & PreparaStr("Z") & " ORDER BY aFactura"
                Case 1
                    strCdx = "SELECT * FROM vwRfcFacturas WHERE aCli = " & PreparaStr(mCli) & " AND (aTipo = " & PreparaStr("F") & " OR aTipo = " & PreparaStr("N") & " OR aTipo = " & PreparaStr("Z") & ") ORDER BY aFactura"
            End Select

            dapCdx.SelectCommand = New System.Data.SqlClient.SqlCommand(strCdx, cnnBDRFC)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblGrid")
            datCdx = dasCdx.Tables("tblGrid")

            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tblGrid").DefaultView
                grdCdx.DataSource = davCdx
            End If
        Catch exc As Exception

            MessageBox.Show(exc.Message.ToString())
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDRFC.Close()
            cnnBDRFC.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Resets each filter control to its no-filter default: all statuses (index 4), all credit
    ''' types (index 2), the full RfcCardex date span, and the invoice range from the lowest to the
    ''' highest number the stored procedures return. strFac must be set before each
    ''' Localizar_Factura call because that routine reads the shared field.
    ''' </summary>
    Private Sub Inicializar_campos()
        cmbForPag.SelectedIndex = 0
        ErrorProv.SetError(txtEve, "")
        txtClaveConcepto.Text = ""
        lblCon.Text = ""
        txtRfc.Text = ""
        txtLoc.Text = ""
        txtCiudad.Text = ""
        ' The string "4" is converted to index 4, the choice that adds no status clause.
        cmbStaFac.SelectedIndex = "4"
        cmbCc.SelectedIndex = 2
        txtImpIni.Text = ""
        txtImpFin.Text = ""
        Limite_Fechas()
        strFac = strFacMin
        Localizar_Factura()
        intFacMin = intFac
        txtFacIni.Text = intFacMin.ToString()
        strFac = strFacMax
        Localizar_Factura()
        intFacMax = intFac
        txtFacFin.Text = intFacMax.ToString()
    End Sub

    ''' <summary>
    ''' Zeros slots 1 through intMax; slot 0 is skipped.
    ''' </summary>
    Private Sub Inicializa_tot()
        For intI = 1 To intMax
            decTot(intI) = 0
        Next intI
    End Sub

    ''' <summary>
    ''' Runs the statement in strFac and takes its scalar result as intFac; a failure or a NULL
    ''' result gives 0, which then shows in the invoice box.
    ''' </summary>
    Private Sub Localizar_Factura()
        Try
            cnnBDRFCfac.ConnectionString = modstrcnnBDRfc
            cnnBDRFCfac.Open()

            cmdFac = New SqlCommand(strFac, cnnBDRFCfac)
            intFac = CType(cmdFac.ExecuteScalar(), Integer)

        Catch exc As Exception
            intFac = 0
        Finally
            cmdFac.Dispose()
            cnnBDRFCfac.Close()
            cnnBDRFCfac.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a value into a quoted literal for both SQL text and DataView filters. Blank or
    ''' whitespace-only input yields the unquoted word NULL; otherwise single quotes are doubled and
    ''' the trimmed text is wrapped in quotes, so " AB'C " becomes 'AB''C'. An Integer argument,
    ''' such as a SelectedIndex, is converted to its digits first.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        Dim strResultado As String

        If strValor.Trim = "" Then
            strResultado = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            strResultado = "'" & strValor.Trim & "'"
        End If
        Return strResultado
    End Function

    ''' <summary>
    ''' Reads the earliest and latest RfcCardex_Fecha and uses them as the allowed range and default
    ''' values of both date pickers; a failed or empty query, whose NULL cannot be cast, falls back
    ''' to today for that bound.
    ''' </summary>
    Private Sub Limite_Fechas()
        Try
            cnnBDRFCFec.ConnectionString = modstrcnnBDRfc
            cnnBDRFCFec.Open()
            strRfc = "SELECT MIN(RfcCardex_Fecha) FROM RfcCardex"
            cmdRfc = New SqlCommand(strRfc, cnnBDRFCFec)
            Try
                datFecha1 = CType(cmdRfc.ExecuteScalar(), Date)

            Catch exc1 As Exception
                datFecha1 = Today
            End Try

            strRfc = "SELECT MAX(RfcCardex_Fecha) FROM RfcCardex"
            cmdRfc = New SqlCommand(strRfc, cnnBDRFCFec)
            Try
                datFecha2 = CType(cmdRfc.ExecuteScalar(), Date)

            Catch exc2 As Exception
                datFecha2 = Today
            Finally
                ' This Finally sets the end picker before its limits are changed below; it is set
                ' again after the limits.
                dtpFechaFin.Text = datFecha2.ToShortDateString
            End Try

            dtpFechaIni.MinDate = datFecha1
            dtpFechaIni.MaxDate = datFecha2
            dtpFechaFin.MinDate = datFecha1
            dtpFechaFin.MaxDate = datFecha2
            dtpFechaIni.Text = datFecha1.ToShortDateString
            dtpFechaFin.Text = datFecha2.ToShortDateString

        Catch exc3 As Exception
        Finally
            If Not cmdRfc Is Nothing Then cmdRfc.Dispose()
            cnnBDRFCFec.Close()
            cnnBDRFCFec.Dispose()
        End Try
    End Sub

    Private Sub cmsConsCon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsConsCon.Click

    End Sub

    ''' <summary>
    ''' Looks up the concept key typed in txtClaveConcepto and shows its second column in lblCon;
    ''' when no row matches, lblCon keeps its previous text.
    ''' </summary>
    Private Sub Leer_Concepto()
        Try
            cnnBDRFC.ConnectionString = modstrcnnBDRfc
            cnnBDRFC.Open()
            strConceptos = "SELECT * FROM RfcConceptos WHERE RfcConceptos_ClaveConcepto = " & PreparaStr(txtClaveConcepto.Text)

            cmdConceptos = New SqlCommand(strConceptos, cnnBDRFC)
            dapConceptos.SelectCommand = New System.Data.SqlClient.SqlCommand(strConceptos, cnnBDRFC)

            darConceptos = cmdConceptos.ExecuteReader
            If darConceptos.HasRows Then

                If darConceptos.Read Then
                    lblCon.Text = darConceptos.GetString(1).Trim
                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            cmdConceptos.Dispose()
            dapConceptos.Dispose()
            If Not darConceptos Is Nothing Then darConceptos.Close()
            cnnBDRFC.Close()
            cnnBDRFC.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Runs the query held in strCdx2 and exposes the result as datCdx2 and its default view
    ''' davCdx2; strCdx2 must be set first.
    ''' </summary>
    Private Sub Cargar_Vista()
        Try
            cnnBDRFCCdx2.ConnectionString = modstrcnnBDRfc
            cnnBDRFCCdx2.Open()
            dapCdx2.SelectCommand = New System.Data.SqlClient.SqlCommand(strCdx2, cnnBDRFCCdx2)
            dasCdx2 = New DataSet
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            datCdx2 = dasCdx2.Tables("tblCdx2")

            If Not dasCdx2 Is Nothing Then
                davCdx2 = New DataView
                davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
            cnnBDRFCCdx2.Close()
            cnnBDRFCCdx2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the vwRfcFacturas rows whose aRfc equals the literal 'AAAAA' into datCdx3 and davCdx3.
    ''' </summary>
    Private Sub Cargar_Vista3()
        Try
            cnnBDRFCCdx3.ConnectionString = modstrcnnBDRfc
            cnnBDRFCCdx3.Open()

            strCdx3 = "SELECT * FROM vwRfcFacturas WHERE aRfc = " & PreparaStr("AAAAA")

            dapCdx3.SelectCommand = New System.Data.SqlClient.SqlCommand(strCdx3, cnnBDRFCCdx3)
            dasCdx3 = New DataSet
            dapCdx3.Fill(dasCdx3, "tblCdx3")
            datCdx3 = dasCdx3.Tables("tblCdx3")

            If Not dasCdx3 Is Nothing Then
                davCdx3 = New DataView
                davCdx3 = dasCdx3.Tables("tblCdx3").DefaultView
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            dapCdx3.Dispose()
            dasCdx3.Dispose()
            cnnBDRFCCdx3.Close()
            cnnBDRFCCdx3.Dispose()
        End Try
    End Sub

    Private Sub txtClaveConcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClaveConcepto.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtClaveConcepto.Text) = 0 Then
                txtClaveConcepto.Focus()
            Else
                ' Left-pads the key with zeros to four characters, so "7" becomes "0007"; the new
                ' text fires TextChanged, which looks up the concept once the length reaches
                ' MaxLength.
                txtClaveConcepto.Text = StrDup(4 - Len(txtClaveConcepto.Text), "0") & txtClaveConcepto.Text
            End If

        End If
    End Sub

    Private Sub txtClaveConcepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClaveConcepto.KeyPress
        ' Enter, Tab and Escape characters are swallowed; digits and other control characters such
        ' as Backspace pass; everything else is blocked.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtClaveConcepto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaveConcepto.TextChanged
        ' Looks up only when the key is complete, so partial keys do not query the database on
        ' each keystroke.
        If Len(txtClaveConcepto.Text) = txtClaveConcepto.MaxLength Then
            Leer_Concepto()
        End If

    End Sub


    Private Sub chkEve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEve.CheckedChanged
        Const c_EsTrue As Boolean = True ' Define constant.
        ' Checking the box shows the event box and moves focus to it; unchecking hides it.
        Select Case chkEve.Checked

            Case c_EsTrue
                txtEve.Visible = True
                txtEve.Focus()
            Case Else
                txtEve.Visible = False

        End Select
    End Sub

    Private Sub ConsultarEventosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConsultarEventosToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Checks the event key in txtEve through Leer_Evento2; a missing one gets a beep and an
    ''' error-provider message, and a found one clears the message.
    ''' </summary>
    Private Sub Proceso_Evento()
        Call Leer_Evento2()
        If bolExiste = False Then
            Beep()
            ErrorProv.SetError(txtEve, "No existe el evento...")
            txtEve.Focus()
        Else
            ErrorProv.SetError(txtEve, "")
            txtEve.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Unlike Leer_Evento, opens and closes cnnBDRFCEve itself and searches by event key instead of
    ''' locale and date. On a hit it also copies the event date into the shared mdatFecTkt.
    ''' </summary>
    Private Sub Leer_Evento2()
        Try
            bolExiste = False
            cnnBDRFCEve.ConnectionString = modstrcnnBDRfc
            cnnBDRFCEve.Open()
            strEve = "SELECT * FROM RfcEve WHERE RfcEve_Cve = " & PreparaStr(txtEve.Text)
            cmdEve = New SqlCommand(strEve, cnnBDRFCEve)
            dapEve.SelectCommand = New System.Data.SqlClient.SqlCommand(strEve, cnnBDRFCEve)
            darEve = cmdEve.ExecuteReader

            If darEve.HasRows Then
                If darEve.Read Then
                    Try
                        strNumEve = darEve.GetString(0).Trim
                    Catch ex As Exception
                        strNumEve = ""
                    End Try
                    Try
                        datFecEve = darEve.GetDateTime(1)
                    Catch exc As Exception
                        datFecEve = Today.Date
                    End Try

                    mdatFecTkt = datFecEve
                    Try
                        strLocEve = CType(CInt(darEve.GetString(2).Trim), String)
                    Catch ex As Exception
                        strLocEve = ""
                    End Try

                    bolExiste = True

                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString())
        Finally
            cmdEve.Dispose()
            dapEve.Dispose()
            If Not darEve Is Nothing Then darEve.Close()
            cnnBDRFCEve.Close()
            cnnBDRFCEve.Dispose()

        End Try
    End Sub

    Private Sub txtEve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEve.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Proceso_Evento()
        End If
    End Sub
    ''' <summary>
    ''' Fills the payment method list. Index 0 means no filter, and each other item must start with
    ''' its two-character code because Ejecuta_Proceso filters on those first two characters.
    ''' </summary>
    Private Sub Carga_Combo()
        cmbForPag.Items.Add("   Todos")
        cmbForPag.Items.Add("01 Efectivo")
        cmbForPag.Items.Add("02 Cheque nominativo")
        cmbForPag.Items.Add("03 Transferencia electrónica de fondos")
        cmbForPag.Items.Add("04 Tarjeta de crédito")
        cmbForPag.Items.Add("05 Monedero electrónico")
        cmbForPag.Items.Add("06 Dinero electrónico")
        cmbForPag.Items.Add("08 Vales de despensa")
        cmbForPag.Items.Add("12 Dación en pago")
        cmbForPag.Items.Add("13 Pago por subrogación")
        cmbForPag.Items.Add("14 Pago por consignación")
        cmbForPag.Items.Add("15 Condonación")
        cmbForPag.Items.Add("17 Compensación")
        cmbForPag.Items.Add("23 Novación")
        cmbForPag.Items.Add("24 Confusión")
        cmbForPag.Items.Add("25 Remisión de deuda")
        cmbForPag.Items.Add("26 Prescripción o caducidad")
        cmbForPag.Items.Add("27 A satisfacción del acreedor")
        cmbForPag.Items.Add("28 Tarjeta de débito")
        cmbForPag.Items.Add("29 Tarjeta de servicios")
        cmbForPag.Items.Add("30 Aplicacion de anticipos")
        cmbForPag.Items.Add("99 Por Definir")
        cmbForPag.Visible = True
    End Sub

    Private Sub cmbForPag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbForPag.SelectedIndexChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub cmbCc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCc.SelectedIndexChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub

    Private Sub txtLoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoc.TextChanged
        If bLoad Then
        Else
            Procesa_grid()
        End If
    End Sub


    ''' <summary>
    ''' Unlike the Load event, bLoad stays False here, so each reset in Inicializar_campos fires its
    ''' change handler and refilters; the explicit Procesa_grid afterwards applies the final
    ''' combination, and the event controls are reset the same way as on load.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor
        Inicializar_campos()
        Procesa_grid()
        If Mid(mVecRfc, 49, 1) = "1" Then
            chkEve.Visible = True
        Else
            chkEve.Visible = False
        End If
        txtEve.Text = ""
        chkEve.Checked = False
        Cursor.Current = Cursors.Default
        txtRfc.Focus()

    End Sub
End Class
End Namespace
