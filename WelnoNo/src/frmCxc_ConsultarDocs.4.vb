' Queries receivables documents, shows them in a grid, and lets the user filter them by client,
' group, amount and sign, date range, name and overdue state. On load it builds the document
' query, shows it in grdDoc, then opens its own connection to total and count the "Pago" movements
' before computing totals and arranging the form. Every filter handler calls Procesa_grid straight
' away unless character 32 of modVecCxc is "1"; in that case the Filtrar toolbar button is shown
' instead. bLoad stops those handlers from firing while the filters are set up. Picking a row
' copies its key, document and reference into shared fields, and a double-click hands the row back
' and closes the form.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

    Private Sub frmCxc_ConsultarDocs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' modClaveDoc is a shared value, so it is reset to empty each time the form loads.
        modClaveDoc = ""

        ' While bLoad is True, the date, name, sign, overdue and client handlers skip refiltering
        ' as Inicializar_filtros sets their controls. It must be set back to False (next step)
        ' before the user can edit anything.
        bLoad = True

        Inicializar_filtros()  ' llamada al método que inicializa los filtros

        bLoad = False

        Carga_Docs()

        ' If Verificar_NombreEnDoc sets bolErr, the grid is reloaded from the simpler vwDoc view
        ' ordered by aCve, replacing the result of Carga_Docs.
        Verificar_NombreEnDoc()
        If bolErr Then
            strDoc = "SELECT * FROM vwDoc ORDER BY aCve"
            Exhibe_grid()
        End If

        '*** se hace aqui la conexion ***

        cnnBDSum.ConnectionString = modstrcnnBDCxc
        ' cnnBDSum stays open only for the two scalar queries below and is closed and disposed
        ' right after them, so both commands must run between Open and Close.
        cnnBDSum.Open()

        '*** se calcula el total de pagos SIN aplicar ***

        strSum = "SELECT SUM(aHab) " & "FROM vwCdx " & "WHERE aDoc = " & PreparaStr("Pago")

        cmdSum = New SqlCommand(strSum, cnnBDSum)

        Try
            ' SUM returns NULL when no "Pago" rows exist, which arrives here as DBNull and is
            ' mapped to 0. Any exception also gives 0, so the form still loads when the query
            ' fails.
            Dim objPag As Object = cmdSum.ExecuteScalar
            If IsDBNull(objPag) Then
                mPagNoApl = 0.0D
            Else
                mPagNoApl = objPag
            End If
        Catch ex As Exception
            mPagNoApl = 0.0D
        End Try

        '*** se calcula el numero total de pagos SIN aplicar ***

        strSum = "SELECT COUNT(aCon) " & "FROM vwCdx " & "WHERE aDoc = " & PreparaStr("Pago")

        cmdSum = New SqlCommand(strSum, cnnBDSum)

        Try
            ' COUNT returns 0 rather than NULL when there are no rows; for example, three "Pago"
            ' rows set mNumPna to 3.
            Dim objPag As Object = cmdSum.ExecuteScalar
            If IsDBNull(objPag) Then
                mNumPna = 0
            Else
                mNumPna = objPag
            End If
        Catch ex As Exception
            mNumPna = 0
        End Try

        cnnBDSum.Close()
        cnnBDSum.Dispose()

        ' Runs only after the grid and both payment figures have been loaded.
        Calcular_CliSalTotal()

        CalcularToolStripButton1.Enabled = False  ' BOTON QUITADO EN ESTA VERSION

        ImprimirToolStripButton.Enabled = True

        ' Assigning txtCli.Text fires txtCli_TextChanged, and bLoad is already False here, so a
        ' full-length key triggers the client lookup and a refilter. With no preset client, only
        ' the totals are displayed.
        If modClaveCli <> 0 Then
            txtCli.Text = modClaveCli
        Else
            Exhibe_Totales()
        End If

        Tool_tips()

        modStrSort = ""

        txtNombre.Focus()

        If modStaRep = 1 Then

        End If

        ' A preset group is written and then locked. Setting Text fires txtGpo_TextChanged, which
        ' validates the group and refilters when the key is full length.
        If modClaveGpo <> "" Then
            txtGpo.Text = modClaveGpo
            txtGpo.Enabled = False
        End If

        ' A value of 0 disables the reference button and 1 enables it; any other value leaves the
        ' designer's setting.
        Select Case mintCnxRfc
            Case 0
                ReferenciaToolStripButton2.Enabled = False
            Case 1
                ReferenciaToolStripButton2.Enabled = True
        End Select

        ' modVecCxc is read as a string of "1" flags by position. Position 30 sets chkEsp, and
        ' position 32 sets the Filtrar button's visibility and whether every filter handler below
        ' refilters immediately.
        If Mid(modVecCxc, 30, 1) = "1" Then
            chkEsp.Checked = True
        Else
            chkEsp.Checked = False
        End If

        If Mid(modVecCxc, 32, 1) = "1" Then
            FiltrarToolStripButton1.Visible = True
        Else
            FiltrarToolStripButton1.Visible = False
        End If

        Dim mResize As claseResizeForm
        mResize = New claseResizeForm

        ' The form is scaled to mWidht and mHeight first. grdDoc is then handed over through mGrd
        ' before the grid itself is resized.
        mResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdDoc

        mResize.ResizeGrid()

        CenterToScreen()

        Dim mDisplay As claseLogoSierra
        mDisplay = New claseLogoSierra

        mDisplay.clase_ExhibeLogo()

        ' The logo and the icon each have their own Try, so a failure in one leaves the default
        ' image and does not stop the load or the other assignment.
        Try
            PicLogo.Image = mDisplay.clase_picLogo1c
        Catch ex As Exception
        End Try

        Try
            Icon = mDisplay.clase_icon
        Catch ex As Exception
        End Try

        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Builds the document query into strDoc. The MovCardex CTE groups CxcCdx by CxcCdx_Cve once
    ''' and sums debits and credits, treating nulls as 0. The INNER JOIN to CxcTip drops documents
    ''' whose type has no CxcTip row. The LEFT JOINs keep documents with no CxcDox data or no
    ''' movements; those get 0 in aDeb, aAbo and aSal. aSal is debits minus credits, so 1,500.00
    ''' against 400.00 gives 1,100.00. aDia is 0 when the due date is today or later, otherwise the
    ''' days since it; a document due ten days ago gives 10. Columns such as aSta, aPago, aDiaVen
    ''' and aTotVen are fixed constants in this query.
    ''' </summary>
    Private Sub Carga_Docs()

        '*** se elimina el sub-select ***

        strDoc = "WITH MovCardex AS " & _
                      "(SELECT CxcCdx_Cve, " & _
                             "SUM(ISNULL(CxcCdx_Deb, 0)) AS aTotDeb, " & _
                             "SUM(ISNULL(CxcCdx_Hab, 0)) AS aTotHab " & _
                       "FROM dbo.CxcCdx AS m " & _
                       "GROUP BY CxcCdx_Cve) " & _
                  "SELECT TOP (100) PERCENT d.CxcDoc_Cve AS aCve, " & _
                      "d.CxcDoc_Doc AS aDoc, " & _
                      "d.CxcDoc_Num AS aNum, " & _
                      "d.CxcDoc_Cli AS aCli, " & _
                      "d.CxcDoc_Nom AS aNom, " & _
                      "d.CxcDoc_Fec AS aFec, " & _
                      "d.CxcDoc_Ven AS aVen, " & _
                      "d.CxcDoc_Imp AS aImp, " & _
                      "d.CxcDoc_Lim AS aLim, " & _
                      "d.CxCDoc_Tca AS aTca, " & _
                      "d.CxcDoc_Tip AS aTip, " & _
                      "dbo.CxcTip.CxcTip_Des AS aDti, " & _
                      "d.CxcDoc_Pol AS aPol, " & _
                      "0 AS aSta, " & _
                      "0.00 AS aPago, " & _
                      "dbo.CxcTip.CxcTip_Gpo AS aGpo, " & _
                      "'-' AS aGpoCorp, " & _
                      "'-' AS aNomCom, " & _
                      "'-' AS aDes, " & _
                      "d.CxcDoc_Erp AS aErp, " & _
                      "d.CxcDoc_Ref AS aRef, " & _
                      "dbo.CxcDox.CxcDox_Age AS aNumAge, " & _
                      "dbo.CxcDox.CxcDox_NomAge AS aNomAge, " & _
                      "dbo.CxcDox.CxcDox_Serie AS aSer, " & _
                      "0 AS aDiaVen, " & _
                      "0 AS aDiaPorVen, " & _
                      "0.00 AS aTotVen, " & _
                      "0.00 AS aTotPorVen, " & _
                      "ISNULL(m.aTotDeb, 0) AS aDeb, " & _
                      "ISNULL(m.aTotHab, 0) AS aAbo, " & _
                      "ISNULL(m.aTotDeb, 0) - ISNULL(m.aTotHab, 0) AS aSal, " & _
                      "CASE WHEN d .CxcDoc_Ven >= CAST(GETDATE() AS date) THEN 0 " & _
                        "ELSE DATEDIFF(day, d .CxcDoc_Ven, CAST(GETDATE() AS date)) END AS aDia " & _
       "FROM    dbo.CxcDoc AS d INNER JOIN " & _
                "dbo.CxcTip ON d.CxcDoc_Tip = dbo.CxcTip.CxcTip_Tip LEFT OUTER " & _
                "JOIN dbo.CxcDox ON d.CxcDoc_Cve = dbo.CxcDox.CxcDox_Cve LEFT OUTER JOIN " & _
                "MovCardex AS m ON m.CxcCdx_Cve = d.CxcDoc_Cve " & _
      "ORDER BY aCve"

        ' Called once strDoc holds the finished query text.
        Exhibe_grid()
    End Sub

    Private Sub Carga_RepEsp()

    End Sub

    ''' <summary>
    ''' intI picks the month column, with 1 meaning "Ene" through 12 meaning "Dic". Rows 0 to 3 of
    ''' davInfAnu receive decCar, decAbo, decPor and decSaldo in that order. For example, intI = 3
    ''' writes the four values into "Mar". A value outside 1 to 12 writes nothing.
    ''' </summary>
    Private Sub Asignar_Campos()
        ' La siguiente rutina carga los datos del periodo que se esta procesando
        ' Agrego esta rutina con motivo de cambios para detallar por Mes los Cargos, Abonos y Saldos
        Select Case intI
            Case 1
                davInfAnu.Item(0)("Ene") = decCar
                davInfAnu.Item(1)("Ene") = decAbo
                davInfAnu.Item(2)("Ene") = decPor
                davInfAnu.Item(3)("Ene") = decSaldo

            Case 2
                davInfAnu.Item(0)("Feb") = decCar
                davInfAnu.Item(1)("Feb") = decAbo
                davInfAnu.Item(2)("Feb") = decPor
                davInfAnu.Item(3)("Feb") = decSaldo

            Case 3
                davInfAnu.Item(0)("Mar") = decCar
                davInfAnu.Item(1)("Mar") = decAbo
                davInfAnu.Item(2)("Mar") = decPor
                davInfAnu.Item(3)("Mar") = decSaldo

            Case 4
                davInfAnu.Item(0)("Abr") = decCar
                davInfAnu.Item(1)("Abr") = decAbo
                davInfAnu.Item(2)("Abr") = decPor
                davInfAnu.Item(3)("Abr") = decSaldo

            Case 5
                davInfAnu.Item(0)("May") = decCar
                davInfAnu.Item(1)("May") = decAbo
                davInfAnu.Item(2)("May") = decPor
                davInfAnu.Item(3)("May") = decSaldo

            Case 6
                davInfAnu.Item(0)("Jun") = decCar
                davInfAnu.Item(1)("Jun") = decAbo
                davInfAnu.Item(2)("Jun") = decPor
                davInfAnu.Item(3)("Jun") = decSaldo

            Case 7
                davInfAnu.Item(0)("Jul") = decCar
                davInfAnu.Item(1)("Jul") = decAbo
                davInfAnu.Item(2)("Jul") = decPor
                davInfAnu.Item(3)("Jul") = decSaldo

            Case 8
                davInfAnu.Item(0)("Ago") = decCar
                davInfAnu.Item(1)("Ago") = decAbo
                davInfAnu.Item(2)("Ago") = decPor
                davInfAnu.Item(3)("Ago") = decSaldo

            Case 9
                davInfAnu.Item(0)("Sep") = decCar
                davInfAnu.Item(1)("Sep") = decAbo
                davInfAnu.Item(2)("Sep") = decPor
                davInfAnu.Item(3)("Sep") = decSaldo

            Case 10
                davInfAnu.Item(0)("Oct") = decCar
                davInfAnu.Item(1)("Oct") = decAbo
                davInfAnu.Item(2)("Oct") = decPor
                davInfAnu.Item(3)("Oct") = decSaldo

            Case 11
                davInfAnu.Item(0)("Nov") = decCar
                davInfAnu.Item(1)("Nov") = decAbo
                davInfAnu.Item(2)("Nov") = decPor
                davInfAnu.Item(3)("Nov") = decSaldo

            Case 12
                davInfAnu.Item(0)("Dic") = decCar
                davInfAnu.Item(1)("Dic") = decAbo
                davInfAnu.Item(2)("Dic") = decPor
                davInfAnu.Item(3)("Dic") = decSaldo
        End Select
    End Sub

    Private Sub txtImp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus
        ' Formats only a numeric amount, and only when cmbSigno is not at index 0; for example
        ' "1234.5" becomes "1,234.50". IsNumeric accepts the formatted text, so leaving the box
        ' again reformats it to the same value.
        If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
            If Not cmbSigno.SelectedIndex = 0 Then
                txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
                If Mid(modVecCxc, 32, 1) <> "1" Then
                    Procesa_grid()
                End If
            End If
        End If
    End Sub

    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        ' Enter or Down applies the same formatting and refilter as leaving the box.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
                If Not cmbSigno.SelectedIndex = 0 Then
                    txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
                    If Mid(modVecCxc, 32, 1) <> "1" Then
                        Procesa_grid()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Enter, Tab and Escape are swallowed. Otherwise only digits, control keys, "." and "-"
        ' get through. Text such as "1.2.3" can still be typed, but it fails IsNumeric, so it is
        ' neither formatted nor used to filter.
        Select Case e.KeyChar
            Case Chr(Keys.Enter), Chr(Keys.Tab), Chr(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) = True _
                   Or Char.IsControl(e.KeyChar) = True _
                   Or e.KeyChar = "." _
                   Or e.KeyChar = "-" Then
                Else
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub txtCli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        ' The lookup runs only once the text reaches MaxLength, and never during load. Leer_Cli
        ' sets bolExisteCli, and the connection is closed and disposed before the result is
        ' checked. A found client clears the error, refilters and moves to the name box. A missing
        ' one beeps, shows the error and keeps focus here.
        If Len(txtCli.Text) = txtCli.MaxLength Then
            If Not bLoad Then
                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                cnnBDOpeCli.Open()
                strCli = "SELECT * FROM OpeCli " & _
                         "WHERE OpeCli_Cve = " & PreparaStr(txtCli.Text)
                Leer_Cli()
                cnnBDOpeCli.Close()

                cnnBDOpeCli.Dispose()

                If bolExisteCli Then
                    ErrorProv.SetError(txtCli, "")
                    If Mid(modVecCxc, 32, 1) <> "1" Then
                        Procesa_grid()
                    End If
                    txtNombre.Focus()
                Else
                    Beep()
                    ErrorProv.SetError(txtCli, "El cliente no existe")
                    txtCli.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' A non-empty key is left-padded with zeros to five characters, so "42" becomes
            ' "00042". This assignment fires TextChanged, which does the lookup when the length
            ' matches MaxLength.
            If Len(txtCli.Text) Then
                txtCli.Text = StrDup((5 - Len(txtCli.Text)), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If
    End Sub

    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        ' Only digits and control keys are accepted; Enter, Tab and Escape are swallowed.
        Select Case e.KeyChar
            Case Chr(Keys.Enter), Chr(Keys.Tab), Chr(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) = True Or _
                   Char.IsControl(e.KeyChar) = True Then
                Else
                    e.Handled = True
                End If
        End Select
    End Sub


    Private Sub txtGpo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        ' Runs when the group key reaches MaxLength. Leer_Gpo sets strNomGpo and bolExisteGpo, and
        ' lblGpo shows strNomGpo whether or not the group was found.
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            strGpo = "SELECT * FROM OpeGpo " & _
                     "WHERE OpeGpo_Clave = " & PreparaStr(txtGpo.Text)
            Leer_Gpo()
            lblGpo.Text = strNomGpo
            If bolExisteGpo Then
                If Mid(modVecCxc, 32, 1) <> "1" Then
                    Procesa_grid()
                End If
                txtNombre.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtGpo, "No existe el grupo")
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Exactly three characters moves on to the name box. An empty box keeps focus. A
            ' shorter key is zero-padded, so "7" becomes "007", and that assignment fires
            ' TextChanged.
            If Len(txtGpo.Text) = 3 Then
                txtNombre.Focus()
            Else
                If Len(txtGpo.Text) = 0 Then
                    txtGpo.Focus()
                Else
                    txtGpo.Text = StrDup((3 - Len(txtGpo.Text)), "0") & txtGpo.Text
                End If
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter), Chr(Keys.Tab), Chr(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) = True Or _
                   Char.IsControl(e.KeyChar) = True Then
                Else
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub mnuConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        ' The group catalog is shown modally and its choice comes back through modClaveGpo; an
        ' empty value means nothing was chosen.
        Dim mFrmCatalogoGpos As New frmCxc_ConsultaGrupos
        mFrmCatalogoGpos.ShowDialog()

        If modClaveGpo = "" Then
            txtGpo.Focus()
        Else
            txtGpo.Text = modClaveGpo
        End If
    End Sub

    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click
        ' modStaRep is reset to 0 before the client catalog opens. The chosen client comes back
        ' through modClaveCli.
        modStaRep = 0
        Dim mFrmCatalogoClientes As New frmCxc_ConsultaClientes
        mFrmCatalogoClientes.ShowDialog()
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli
        End If
    End Sub

    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If Not bLoad Then
            ' Refilters only when the start date is not after the end date. Otherwise the error is
            ' shown on the picker that changed.
            If dtpFechaIni.Value <= dtpFechaFin.Value Then
                ErrorProv.SetError(dtpFechaIni, "")
                If Mid(modVecCxc, 32, 1) <> "1" Then
                    Procesa_grid()
                End If
            Else
                Beep()
                ErrorProv.SetError(dtpFechaIni, "Rango de fecha inválido")
            End If
        End If
    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If Not bLoad Then
            If dtpFechaIni.Value <= dtpFechaFin.Value Then
                ErrorProv.SetError(dtpFechaFin, "")
                If Mid(modVecCxc, 32, 1) <> "1" Then
                    Procesa_grid()
                End If
            Else
                Beep()
                ErrorProv.SetError(dtpFechaFin, "Rango de fecha inválido")
            End If
        End If
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If Not bLoad Then
            If Mid(modVecCxc, 32, 1) <> "1" Then
                ' Refilters on every change to the name text.
                Procesa_grid()
            End If
        End If
    End Sub

    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
        If Not bLoad Then
            ' Changing the sign refilters only when an amount has been typed.
            If Len(txtImp.Text) Then
                If Mid(modVecCxc, 32, 1) <> "1" Then
                    Procesa_grid()
                End If
            End If
        End If
    End Sub

    Private Sub chkVen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVen.CheckedChanged
        If Not bLoad Then
            If Mid(modVecCxc, 32, 1) <> "1" Then
                Procesa_grid()
            End If
        End If
    End Sub


    Private Sub cmbRep_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRep.SelectedIndexChanged
        ' Only index 3 lets the grid be sorted, and it hides gbOrd. Indexes 1 and 2 show gbOrd
        ' with sorting off, index 0 hides it with sorting off, and any other index changes
        ' nothing.
        Select Case cmbRep.SelectedIndex
            Case 0
                grdDoc.AllowSorting = False
                grdDoc.TableStyles(0).AllowSorting = False
                gbOrd.Visible = False
            Case 1
                grdDoc.AllowSorting = False
                grdDoc.TableStyles(0).AllowSorting = False
                gbOrd.Visible = True
            Case 2
                grdDoc.AllowSorting = False
                grdDoc.TableStyles(0).AllowSorting = False
                gbOrd.Visible = True
            Case 3
                grdDoc.AllowSorting = True
                grdDoc.TableStyles(0).AllowSorting = True
                gbOrd.Visible = False
            Case Else
        End Select
    End Sub

    Private Sub grdDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.CurrentCellChanged, grdDoc.Click
        ' Handles both Click and CurrentCellChanged. strCveX and strRefA are cleared first, so
        ' they stay empty when there is no current row. The grid row index is used directly as the
        ' davDoc index. Any exception, such as a null column, is swallowed and keeps whatever was
        ' assigned before it.
        Try
            strCveX = ""
            strRefA = ""
            If grdDoc.CurrentRowIndex <> -1 Then
                grdDoc.Select(grdDoc.CurrentRowIndex)
                strCveX = davDoc.Item(grdDoc.CurrentRowIndex).Item("aCve")
                txtDocX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aDoc")
                txtRefX.Text = davDoc.Item(grdDoc.CurrentRowIndex).Item("aRef")
                strRefA = txtRefX.Text
            End If
        Catch EX As Exception
        End Try
    End Sub

    Private Sub grdDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.DoubleClick
        ' Acts only with a current row and while GroupBox11 is hidden: Asigna_campos passes the
        ' row on, then the form closes.
        If grdDoc.CurrentRowIndex <> -1 Then
            If GroupBox11.Visible = False Then
                Asigna_campos()
                Close()
            End If
        End If
    End Sub
End Class
End Namespace
