' Lets the user spread a payment amount (moddecImp) across one client's receivable documents and
' returns the result through module-level variables. On load, Exhibe_grid reads the client's
' documents into a DataSet, and Calcular_Saldo fills each row's paid amount, balance, overdue flag
' and day count from grouped movement sums. Ejecuta_Proceso then filters the view by date range,
' group and a balance condition. Clicking a row proposes an amount, Proceso_Enter checks it and
' Grabar_Pago writes it into the row's aPago column. When the assigned amounts reach moddecImp,
' the form publishes its view, tables and a concept text, then closes. Many fields (intI, decSal,
' decPago, strRef) are shared between methods, so the order of calls decides which row and which
' balance each check uses.
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultaDocs
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Each connection gets its own instance. It is given its connection string and opened inside
    ''' the method that uses it, then closed there.
    ''' </summary>
    Dim cnnBDCxc, cnnBDCxcFec, cnnBDOpeCli, cnnBDOpeGpo, cnnBDSum As New SqlConnection
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim dapDoc As New SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim strDoc As String
    ''' <summary>
    ''' davDoc is replaced in Exhibe_grid by the table's DefaultView. The grid binds to it and
    ''' RowFilter acts on it, so row indexes everywhere below are positions in the filtered view.
    ''' </summary>
    Dim davDoc, davDocX As New DataView
    Dim datDoc As New DataTable
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim dapCli As New SqlDataAdapter
    Dim cmdCli As New SqlCommand
    Dim darCli As SqlDataReader
    Dim dasCli As New DataSet
    Dim strCli As String
    Dim dapFec As New SqlDataAdapter
    Dim dasFec As New DataSet
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim davFec As New DataView
    Dim datFec As New DataTable
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim claRegSeg As New WelnoNo.claseRegistraSeguridad
    Dim strFiltro, strFilNombre, strFilCli, strFilSal, strClave As String
    Dim strNomCli, strFilFecha, strMsg, strFilSta, strFilPag As String
    Dim decCar, decAbo, decSal, decLim, decDis, decTotDeb, decTotHab, decTotSal As Decimal
    ''' <summary>
    ''' intI is a shared loop counter. In radTod mode, Proceso_Enter and Grabar_Pago also use it as
    ''' the target row, so any method that loops on it changes which row they address.
    ''' </summary>
    Dim intDias, intI, intReg, intDoc, intDocX, intKont As Integer
    ''' <summary>
    ''' bLoad is True only while Load sets up the filter controls, so their change handlers do not
    ''' refilter before davDoc exists.
    ''' </summary>
    Dim bolExisteCli, bLoad, bolNuevoDoc, bolExisteGpo As Boolean
    Dim strFecha1, strFecha2, strSta, strConcepto, strNum As String
    Dim strTotal, strTotPagos, strImporte, strMsg1, strMsg2, strMsg3 As String
    Dim datFecVen, datToday As Date
    Dim dr1, dr2 As DataRow
    ''' <summary>
    ''' decFalta is the amount still unassigned: moddecImp minus the sum of aPago over all rows.
    ''' </summary>
    Dim decImp, decPagos, decTot, decTem, decPago, decTotal, decFalta As Decimal
    Dim decDeb, decPagoX, decTotPagos As Decimal
    Dim strClaveCli As String
    Dim strClaveDoc As String
    Dim strFilGpo As String
    Dim strRef, strRefX As String
    ''' <summary>
    ''' intCRI holds the row index taken at the last grid click, so Proceso_Enter can move back to
    ''' that row after writing.
    ''' </summary>
    Dim intCRI As Integer

    Private Sub frmCxc_ConsultaDocs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveDoc = ""
        ' Inicializar_filtros sets the combo and date pickers, whose change events would otherwise
        ' call Procesa_grid on an empty view.
        bLoad = True
        Inicializar_filtros()
        Inicializar_Documento()
        bLoad = False
        Exhibe_grid()
        ' Calcular_Saldo must run after Exhibe_grid, which creates the rows it updates, and before
        ' Procesa_grid, so a balance filter and the totals use computed aSal values instead of the
        ' query's 0.00 placeholders.
        Calcular_Saldo()
        Procesa_grid()
        cnnBDSum.ConnectionString = modstrcnnBDCxc
        cnnBDSum.Open()
        ' PreparaStr turns Pago into the quoted literal 'Pago'. SUM over no matching rows returns
        ' DBNull, which is mapped to 0 below, and any query error also gives 0.
        strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aDoc = " & PreparaStr("Pago") & " AND aCli = @Cli"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
        cmdSum.Parameters.AddWithValue("@Cli", ParametroStr(modClaveCli))
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                mPagNoApl = 0
            Else
                mPagNoApl = CDec(objVal)
            End If
        Catch ex As Exception
            mPagNoApl = 0
        End Try
        ' Uses the same connection and client as the sum above. COUNT returns 0 rather than NULL
        ' when nothing matches.
        strSum = "SELECT COUNT(aCon) FROM vwCdx WHERE aDoc = " & PreparaStr("Pago") & " AND aCli = @Cli"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
        cmdSum.Parameters.AddWithValue("@Cli", ParametroStr(modClaveCli))
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                mNumPna = 0
            Else
                mNumPna = CInt(objVal)
            End If
        Catch ex As Exception
            mNumPna = 0
        End Try
        cnnBDSum.Close()
        cnnBDSum.Dispose()
        ' For example, 3 matching rows totalling 1500 give "3  pagos no aplicados a documentos por
        ' 1,500.00". A single row gets the singular wording, and zero rows blank the label.
        If mNumPna = 0 Then
            lblPagNA.Text = ""
        ElseIf mNumPna = 1 Then
            lblPagNA.Text = mNumPna.ToString & "  pago no aplicado a documentos por  " & Format(mPagNoApl, "#,##0.00").ToString
        Else
            lblPagNA.Text = mNumPna.ToString & "  pagos no aplicados a documentos por  " & Format(mPagNoApl, "#,##0.00").ToString
        End If
        Tool_tips()
        modStrSort = ""

        ' When modStaRep is 1 the insert button is disabled, so a document can only be picked
        ' through payment assignment.
        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If

        lblCli.Text = modClaveCli
        lblNomCli.Text = modNomCli.Trim
        lblImporte.Text = Format(moddecImp, "#,##0.00")

        ' Every aPago starts at 0.00 from the query, so at first the whole amount is still
        ' unassigned.
        decFalta = moddecImp
        modDecFalta = decFalta
        lblTotal.Text = Format(decFalta, "#,##0.00")
        decPagoX = 0

        modBanDoc = False

        ' bLoad is already False here, so assigning the preset group fires txtGpo_TextChanged,
        ' which looks the group up and refilters once the text reaches MaxLength.
        If modClaveGpo <> "" Then
            txtGpo.Text = modClaveGpo
            txtGpo.Enabled = False
        End If

        ' mFac and mRef are cleared here and rebuilt by Define_strConcepto from the rows that
        ' received a payment.
        mFac = ""
        mRef = ""

        Dim ResizeForm1 As New claseResizeForm()

        ResizeForm1.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdDoc
        ResizeForm1.ResizeGrid()

        Me.CenterToScreen()

        '*******************************************************************************************************
        ' Logo
        Dim logo As New claseLogoSierra
        logo.clase_ExhibeLogo()
        '
        Try
            ' If the image or icon cannot be loaded, the error is ignored and the form keeps its
            ' designer image or icon.
            Me.PicLogo.Image = logo.clase_picLogo1c
        Catch ex As Exception
        End Try
        '
        Try
            Me.Icon = logo.clase_icon
        Catch ex As Exception
        End Try

    End Sub

    Private Sub txtPag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPag.KeyDown

        ' Both radio buttons are cleared after committing, so the next grid click works on a
        ' single document only.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Proceso_Enter()
            radTod.Checked = False
            radTot.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Checks are run in a fixed order and the first failure shows a message and stops: empty text,
    ''' non-numeric text, negative amount, the optional document-balance check, the unassigned
    ''' amount, the total of all payments, and the clicked row's balance. Only after every check
    ''' passes does Grabar_Pago write the amount. The method then recomputes decFalta and closes the
    ''' form once the full amount is assigned.
    ''' </summary>
    Private Sub Proceso_Enter()

        Dim ex As Exception
        Dim ex1 As Exception

        If Len(txtPag.Text) = 0 Then
            Exit Sub
        End If

        If Not IsNumeric(txtPag.Text) Then
            System.Windows.Forms.MessageBox.Show("El pago no es un importe válido", _
                                                "Pago no autorizado", _
                                                System.Windows.Forms.MessageBoxButtons.OK, _
                                                System.Windows.Forms.MessageBoxIcon.Error)
            txtPag.Focus()
            Exit Sub
        End If

        ' The implicit conversion runs only after IsNumeric has accepted the text. The amount is
        ' then shown again with thousands separators, for example 1250.5 becomes 1,250.50.
        decPago = txtPag.Text
        txtPag.Text = Format(decPago, "#,##0.00")

        If decPago < 0 Then
            System.Windows.Forms.MessageBox.Show("El pago no puede ser negativo", _
                                                "Pago no autorizado", _
                                                System.Windows.Forms.MessageBoxButtons.OK, _
                                                System.Windows.Forms.MessageBoxIcon.Error)
            txtPag.Focus()
            Exit Sub
        End If

        ' decAnt is the amount already on the target row: row intI in radTod mode, otherwise the
        ' grid's current row. Replacing it frees that amount, which is why the checks below add it
        ' back.
        Dim decAnt As Decimal
        Try
            If radTod.Checked Then
                decAnt = CDec(davDoc.Item(intI)("aPago"))
            Else
                decAnt = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aPago"))
            End If
        Catch exAnt As Exception
            decAnt = 0
        End Try

        ' Mid is 1-based, so this reads the 12th character of modVecCxc. When it is "1", the
        ' amount is also checked against the balance shown in lblSaldo.
        If Mid(modVecCxc, 12, 1) = "1" Then
            If decPago > CDec(lblSaldo.Text) Then
                strMsg1 = Format(decPago, "#,##0.00").ToString
                strMsg2 = Format(CDec(lblSaldo.Text), "#,##0.00").ToString
                System.Windows.Forms.MessageBox.Show("El pago excede el saldo del documento." & vbCr & vbCr & _
                                                    "El pago que desea hacer es de " & strMsg1 & "," & vbCr & _
                                                    "y el saldo del documento es de " & strMsg2 & vbCr, _
                                                    "Pago no autorizado...", _
                                                    System.Windows.Forms.MessageBoxButtons.OK, _
                                                    System.Windows.Forms.MessageBoxIcon.Error)

                txtPag.Focus()
                Exit Sub
            End If
        End If

        ' For example, with a cheque of 1000, 600 on other rows and 300 on this row, decFalta is
        ' 100, so up to 400 can be entered here.
        If decPago > decFalta + decAnt Then
            strMsg1 = Format(decPago, "#,##0.00").ToString
            strMsg2 = Format(decFalta, "#,##0.00").ToString
            ' Because the format string is empty, the total is shown without the thousands
            ' separators used in the other two figures.
            strMsg3 = Format(CDec(lblImporte.Text), "").ToString
            System.Windows.Forms.MessageBox.Show("El pago excede el importe total del cheque." & vbCr & vbCr & _
                                                "El pago que desea hacer es de  " & strMsg1 & vbCr & _
                                                "y el importe que falta es de       " & strMsg2 & vbCr & vbCr & _
                                                "El importe total del cheque es   " & strMsg3 & vbCr, _
                                                "Pago no autorizado...", _
                                                System.Windows.Forms.MessageBoxButtons.OK, _
                                                System.Windows.Forms.MessageBoxIcon.Error)

            txtPag.Focus()
            Exit Sub
        End If

        Try
            ' Compute sums aPago over every row of the table, including rows the current filter
            ' hides. An empty table or a failed conversion gives 0.
            decTotal = datDoc.Compute("SUM(aPago)", "")
        Catch ex
            decTotal = 0
        End Try

        If (decTotal - decAnt + decPago) > moddecImp Then
            System.Windows.Forms.MessageBox.Show("Los pagos exceden al importe", _
                                                "Pago no autorizado", _
                                                System.Windows.Forms.MessageBoxButtons.OK, _
                                                System.Windows.Forms.MessageBoxIcon.Error)
            txtPag.Focus()
            Exit Sub
        End If

        ' decSal is the saldo of the clicked row, or in the radTod loop, that row's saldo.
        If decPago > decSal Then
            System.Windows.Forms.MessageBox.Show("El pago excede el saldo del documento", _
                                                "Pago no autorizado", _
                                                System.Windows.Forms.MessageBoxButtons.OK, _
                                                System.Windows.Forms.MessageBoxIcon.Error)
            txtPag.Focus()
            Exit Sub
        End If

        ' Grabar_Pago writes the amount, then clears the detail labels and disables txtPag.
        Grabar_Pago()

        Try
            decTotal = datDoc.Compute("SUM(aPago)", "")
        Catch ex1
            decTotal = 0
        End Try

        ' For example, moddecImp 1000 with payments of 400 and 600 leaves decFalta at 0, and the
        ' block below then closes the form.
        decFalta = moddecImp - decTotal
        lblTotal.Text = Format(decFalta, "#,##0.00").ToString

        grdDoc.CurrentRowIndex = intCRI

        '*************************************************************************************************
        If decTotal = moddecImp Then
            ' The caller receives the view and tables holding the aPago values. Define_strConcepto
            ' must run before strConcepto is copied, and modBanDoc True marks that documents were
            ' assigned.
            modDavDoc = davDoc
            modDasDoc = dasDoc
            modDatDoc = datDoc
            modDecFalta = decFalta
            Define_strConcepto()
            modConcepto = strConcepto
            modBanDoc = True
            Me.Close()
        End If

        '*************************************************************************************************

    End Sub

    ''' <summary>
    ''' Enter, Tab and Escape are swallowed as characters, while KeyDown still acts on Enter. Only
    ''' digits, control keys, a dot and a minus sign can be typed, and Proceso_Enter later rejects
    ''' negative amounts.
    ''' </summary>
    Private Sub txtPag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPag.KeyPress

        '*********************************************************************
        ' Todas las teclas
        If e.KeyChar = ChrW(Keys.Enter) Or _
                e.KeyChar = ChrW(Keys.Tab) Or _
                e.KeyChar = ChrW(Keys.Escape) Then
            ' Cancela la tecla presionada.
            e.Handled = True
        Else
            ' Si es un caracter numerico
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
        '*********************************************************************

    End Sub

    ''' <summary>
    ''' Any change to the date range refilters the grid and recomputes the totals, except while the
    ''' form is loading.
    ''' </summary>
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad Then Exit Sub
        Procesa_grid()
    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad Then Exit Sub
        Procesa_grid()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoad Then Exit Sub
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Index 0 means no comparison is selected, and without an amount there is nothing to compare,
    ''' so either case skips refiltering.
    ''' </summary>
    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
        If bLoad Then Exit Sub
        If cmbSigno.SelectedIndex = 0 Then Exit Sub
        If Len(txtImp.Text) = 0 Then Exit Sub
        Procesa_grid()
    End Sub

    Private Sub chkVen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoad Then Exit Sub
        Procesa_grid()
    End Sub

    Private Sub txtGpo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        If bLoad Then Exit Sub
        ' The group is looked up only when the typed code fills the field. For example, with
        ' MaxLength 3 the lookup happens at the third digit.
        If Len(txtGpo.Text) <> txtGpo.MaxLength Then Exit Sub
        Leer_Gpo()
        If bolExisteGpo Then
            Procesa_grid()
        Else
            Beep()
            ErrorProv.SetError(txtGpo, "No existe el grupo")
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
    End Sub

    ''' <summary>
    ''' Only digits and control keys reach the group code field.
    ''' </summary>
    Private Sub txtGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress

        '*********************************************************************
        ' Todas las teclas
        If e.KeyChar = ChrW(Keys.Enter) Or _
                e.KeyChar = ChrW(Keys.Tab) Or _
                e.KeyChar = ChrW(Keys.Escape) Then
            ' Cancela la tecla presionada.
            e.Handled = True
        Else
            ' Si es un caracter numerico
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
        '*********************************************************************
    End Sub

    ''' <summary>
    ''' The groups dialog sets modClaveGpo, and an empty value means no group was chosen. Assigning
    ''' the code to txtGpo triggers the lookup and refilter in txtGpo_TextChanged.
    ''' </summary>
    Private Sub mnuConGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        Dim frmG As New frmCxc_ConsultaGrupos
        frmG.ShowDialog()
        If modClaveGpo = "" Then
            txtGpo.Focus()
            Exit Sub
        End If
        txtGpo.Text = modClaveGpo
    End Sub

    ''' <summary>
    ''' Handles Click only: a double click raises Click before DoubleClick, so it applies a payment
    ''' once. The selected row is copied into the header labels, each field in its own Try so a
    ''' missing value blanks only its label.
    ''' </summary>
    Private Sub grdDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.Click

        Dim ex1, ex2, ex3, ex4, ex5, ex6, ex7, ex8, ex9, ex10 As Exception

        ' The index saved here is the row Proceso_Enter returns to after writing a payment.
        intCRI = grdDoc.CurrentRowIndex
        grdDoc.CurrentRowIndex = intCRI

        If davDoc.Count > 0 Then

            Try
                lblDoc.Text = davDoc.Item(grdDoc.CurrentRowIndex)("aDoc").ToString.Trim()
            Catch ex1
                lblDoc.Text = ""
            End Try

            Try
                strRef = davDoc.Item(grdDoc.CurrentRowIndex)("aRef").ToString.Trim()
            Catch ex2
                strRef = ""
            End Try

            Try
                lblNum.Text = davDoc.Item(grdDoc.CurrentRowIndex)("aNum").ToString.Trim()
            Catch ex3
                lblNum.Text = ""
            End Try

            Try
                lblFec.Text = Mid(davDoc.Item(grdDoc.CurrentRowIndex)("aFec").ToString.Trim(), 1, 10)
            Catch ex4
                lblFec.Text = ""
            End Try

            Try
                lblVen.Text = Mid(davDoc.Item(grdDoc.CurrentRowIndex)("aVen").ToString.Trim(), 1, 10)
            Catch ex5
                lblVen.Text = ""
            End Try

            Try
                lblImp.Text = Format(CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aImp")), "#,##0.00").ToString
            Catch ex6
                lblImp.Text = "0.00"
            End Try

            Try
                lblPagos.Text = Format(CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aAbo")), "#,##0.00").ToString
            Catch ex7
                lblPagos.Text = "0.00"
            End Try

            Try
                lblSaldo.Text = Format(CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aSal")), "#,##0.00").ToString
            Catch ex8
                lblSaldo.Text = "0.00"
            End Try

            Try
                lblDias.Text = Format(CInt(davDoc.Item(grdDoc.CurrentRowIndex)("aDia")), "###").ToString.Trim
            Catch ex9
                lblDias.Text = "0"
            End Try

            ' The proposal toggles. A row with no payment yet is offered its full balance, and a
            ' row that already has one is offered 0, so clicking it again and pressing Enter
            ' clears its payment. For example, aSal 250 with aPago 0 gives 250.00, and aPago 250
            ' gives 0.00.
            Try
                decPagoX = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aPago"))
            Catch ex10
                decPagoX = 0
            End Try

            If decPagoX = 0 Then
                Try
                    decPagoX = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aSal"))
                Catch ex11 As Exception
                    decPagoX = 0
                End Try
            Else
                decPagoX = 0
            End If

            ' decSal set here is the balance Proceso_Enter checks against in single-row and radTot
            ' mode. There is no Try, unlike the fields above.
            decSal = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aSal"))
            ' A document with a zero balance cannot receive a payment, so the method stops before
            ' txtPag is enabled.
            If decSal = 0 Then
                Beep()
                MessageBox.Show("El saldo del documento es cero.", _
                    "No autorizado...", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                Exit Sub
            End If

            If decPagoX > decSal Then
                Beep()
                MessageBox.Show("El pago excede el saldo del documento.", _
                    "No autorizado...", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                Exit Sub
            End If

            txtPag.Text = Format(decPagoX, "#,##0.00").ToString
            grdDoc.Select(grdDoc.CurrentRowIndex)
            bolNuevoDoc = False

            ' In radTot mode the proposed amount is applied at once, without waiting for Enter.
            If radTot.Checked = True Then
                Proceso_Enter()
                Exit Sub
            End If

            '*****************************************************
            If radTod.Checked = True Then
                ' In radTod mode, every row in the view that shares the clicked row's reference
                ' gets its full balance. Each match runs Proceso_Enter with intI as the target
                ' row, so a row that fails validation shows its message and the loop continues
                ' with the next row.
                strRefX = strRef
                For intI = 0 To davDoc.Count - 1
                    ' Compared as text, so a document with no reference matches none.
                    If strRefX <> "" AndAlso strRefX = davDoc.Item(intI)("aRef").ToString Then
                        Try
                            decSal = CDec(davDoc.Item(intI)("aSal"))
                        Catch ex As Exception
                            decSal = 0
                        End Try
                        Try
                            decPago = CDec(davDoc.Item(intI)("aPago"))
                        Catch ex As Exception
                            decPago = 0
                        End Try
                        ' lblSaldo is set to this row's balance so the optional modVecCxc check
                        ' compares against the row being paid.
                        lblSaldo.Text = Format(decSal, "#,##0.00")
                        txtPag.Text = decSal.ToString
                        Proceso_Enter()
                    End If
                Next
            End If

        End If

        ' This is also reached when the view is empty, leaving the payment box enabled with
        ' whatever text it held.
        txtPag.Enabled = True
        txtPag.Focus()

    End Sub

    Private Sub Calcula_total()

        intReg = davDoc.Count
        grdDoc.CurrentRowIndex = 0

        decImp = 0
        decPagos = 0
        decTot = 0

        ' The row is addressed through the grid's current row, which starts at 0 and is moved to
        ' intI after each pass, so pass intI sums view row intI-1.
        For intI = 1 To intReg
            decTem = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aImp"))
            decImp = decImp + decTem
            decTem = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aAbo"))
            decPagos = decPagos + decTem
            decTem = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aSal"))
            decTot = decTot + decTem
            grdDoc.CurrentRowIndex = intI
        Next

        If davDoc.Count > 0 Then
            lblDocs.Text = davDoc.Count.ToString.Trim
            lblCar.Text = Format(decImp, "#,##0.00").ToString
            lblAbo.Text = Format(decPagos, "#,##0.00").ToString
            lblSal.Text = Format(decTot, "#,##0.00").ToString
            grdDoc.CurrentRowIndex = intReg - 1
        End If

    End Sub

    ''' <summary>
    ''' For every loaded document, the balance is the amount minus the summed credits (aHab) of its
    ''' movements. A row is overdue when its balance is positive and its due date is before today.
    ''' For example, amount 1000, credits 400 and a due date 10 days ago give aAbo 400, aSal 600,
    ''' aSta 1, aDia 10. The connection is opened once here and used by each Calcular_DebHab call.
    ''' </summary>
    Private Sub Calcular_Saldo()

        Dim ex, ex1, ex2, ex3, ex4 As Exception

        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()

        ' The loop runs over the view's count but reads table rows by position. This works because
        ' at load no RowFilter or sort is set yet, so both have the same rows in the same order.
        For intI = 0 To davDoc.Count - 1

            grdDoc.UnSelect(intI)

            Try
                dr1 = dasDoc.Tables.Item("tabDoc").Rows(intI)
                strClave = CStr(dr1("aCve"))

                Try
                    strClaveCli = CStr(dr1("aCli"))
                Catch ex
                    strClaveCli = ""
                End Try

                Try
                    strClaveDoc = CStr(dr1("aDoc"))
                Catch ex1
                    strClaveDoc = ""
                End Try

                decCar = CDec(dr1("aImp"))
                datFecVen = CDate(dr1("aVen"))

                ' Calcular_DebHab reads strClave and uses the cnnBDCxc connection opened above. It
                ' refills dasCdx for this one document.
                Calcular_DebHab()
                Try
                    ' A document with no movements yields no row, so reading aHab fails and decAbo
                    ' becomes 0, leaving the balance equal to the full amount.
                    dr2 = dasCdx.Tables.Item("tabCdx").Rows(0)
                Catch ex2
                    dr2 = Nothing
                End Try

                Try
                    decAbo = CDec(dr2("aHab"))
                Catch ex3
                    decAbo = 0
                End Try

                decSal = decCar - decAbo
            Catch ex4
            End Try

            dr1("aAbo") = decAbo
            dr1("aSal") = decSal

            If decSal > 0 Then
                datToday = Today
                If datFecVen < datToday Then
                    ' DateDiff counts calendar days from the due date to today, so a document due
                    ' yesterday shows 1.
                    intDias = DateDiff(DateInterval.Day, datFecVen, datToday)
                    dr1("aSta") = 1
                    dr1("aDia") = intDias
                Else
                    dr1("aSta") = 0
                    dr1("aDia") = 0
                End If
            Else
                dr1("aSta") = 0
                dr1("aDia") = 0
            End If

        Next

        cnnBDCxc.Close()
        cnnBDCxc.Dispose()

    End Sub

    Private Sub Calcular_DebHab()

        Dim ex As Exception

        Try
            ' Movements are grouped by key, document, number, client and name, and HAVING keeps
            ' only the groups for the given key. If one key's movements differed in name or
            ' client, several rows would come back, and Calcular_Saldo reads only the first.
            strCdx = "SELECT CxcCdx_Cve AS aCve, " & _
                    "CxcCdx_Doc AS aDoc, CxcCdx_Num AS aNum, CxcCdx_Cli AS aCli, CxcCdx_Nom AS aNom, SUM(CxcCdx_Deb) AS aDeb, SUM(CxcCdx_Hab) AS aHab " & _
                    "FROM   CxcCdx " & _
                    "GROUP BY CxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num, CxcCdx_Cli, CxcCdx_Nom " & _
                    "HAVING (CxcCdx_Cve = @Cve)"

            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCxc)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Cve", ParametroStr(strClave))
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
        Catch ex
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Looks the group up by code, and only a successful read with rows sets bolExisteGpo. The
    ''' second column of the OpeGpo row is shown as the group's name. The error provider is set or
    ''' cleared to match.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = @Clave"
            cmdGpo = New SqlClient.SqlCommand(strGpo, cnnBDOpeGpo)
            cmdGpo.Parameters.AddWithValue("@Clave", ParametroStr(txtGpo.Text))
            dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        lblGpo.Text = darGpo.GetString(1).Trim
                    Catch ex1 As Exception
                        lblGpo.Text = ""
                    End Try
                End If
                bolExisteGpo = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
        If Not bolExisteGpo Then
            Beep()
            ErrorProv.SetError(txtGpo, "El grupo no existe")
        Else
            ErrorProv.SetError(txtGpo, "")
        End If
    End Sub

    ''' <summary>
    ''' Applies the filter, rebinds the grid to the filtered view, then recomputes the footer totals
    ''' from the visible rows.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdDoc.DataSource = davDoc
        Exhibe_Totales()
    End Sub

    Private Sub Ejecuta_Proceso()

        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFechaFin.Value.Date, "yyyyMMdd")

        ' One day is added to the end date, compared exclusively, so that documents dated on the
        ' last day with a time of day are still included and those of the next day are not.
        strFilFecha = "(aFec >= " & PreparaStr(dtpFechaIni.Value.ToShortDateString) & " AND " & _
                        "aFec < " & PreparaStr(dtpFechaFin.Value.AddDays(1).ToShortDateString) & ")"

        ' The group filter compares against aGpo, which the query takes from the document type's
        ' CxcTip_Gpo.
        strFilGpo = "(aGpo = " & PreparaStr(txtGpo.Text.Trim) & ")"

        If cmbSigno.SelectedIndex <> 0 AndAlso Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
            ' For example, sign ">" with amount 500 gives "(aSal >'500')". Text that is not a
            ' number, such as a lone "-", adds no amount filter.
            strFilSal = "(aSal " & cmbSigno.Text & PreparaStr(CDec(txtImp.Text)) & ")"
        Else
            strFilSal = ""
        End If

        strFiltro = ""

        If strFilSal <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilSal
            Else
                strFiltro = strFiltro & " AND " & strFilSal
            End If
        End If

        ' Val reads the leading numeric value, so an empty code or one such as 000 adds no group
        ' condition.
        If Val(txtGpo.Text.Trim) <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilGpo
            Else
                strFiltro = strFiltro & " AND " & strFilGpo
            End If
        End If

        ' The date condition is always present, so a typical combined filter reads balance AND
        ' group AND date, each part in parentheses.
        If strFiltro = "" Then
            strFiltro = strFilFecha
        Else
            strFiltro = strFiltro & " AND " & strFilFecha
        End If

        ' modStrFiltro exposes the same expression to other forms.
        davDoc.RowFilter = strFiltro
        modStrFiltro = strFiltro

        ' Reformatting happens after the filter has been built from the typed amount, so the
        ' filter uses the value as entered.
        If Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")

    End Sub

    ''' <summary>
    ''' Walks the view's rows and, for each row with a positive aPago, appends its number (or
    ''' document_number when the 16th flag is not 1) to strConcepto. It also collects document keys
    ''' in modClaveDoc and references in mFac, and raises mPagSinFac when a reference is empty or 0.
    ''' For example, FAC 12 with reference A1 and FAC 15 with reference A2, with both flags at 0,
    ''' give "PAGO F/ FAC_12, FAC_15, R:A1,A2, " followed by the client name.
    ''' </summary>
    Private Sub Define_strConcepto()

        Dim ex, ex1, ex2, ex3, ex4, ex5 As Exception

        strCli = lblNomCli.Text.Trim
        intKont = 0

        If davDoc.Count > 0 Then grdDoc.CurrentRowIndex = 0

        modClaveDoc = ""
        mFac = ""
        mRef = ""
        mPagSinFac = 0

        ' Rows are read through the grid's current row, which starts at 0 and moves to intI + 1
        ' after each pass, so pass intI reads view row intI.
        For intI = 0 To davDoc.Count - 1
            Try
                strDoc = CStr(davDoc.Item(grdDoc.CurrentRowIndex)("aDoc"))
            Catch ex
                strDoc = ""
            End Try

            Try
                strRef = CStr(davDoc.Item(grdDoc.CurrentRowIndex)("aRef"))
            Catch ex1
                strRef = ""
            End Try

            Try
                strNum = CStr(davDoc.Item(grdDoc.CurrentRowIndex)("aNum"))
            Catch ex2
                strNum = ""
            End Try

            Try
                decDeb = CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aPago"))
            Catch ex3
                decDeb = 0
            End Try

            strMsg1 = Format(decDeb, "#,##0.00").ToString
            If decDeb > 0 Then
                If strRef = "" Or strRef = "0" Then
                    mPagSinFac = 1
                End If

                intKont = intKont + 1
                If intKont = 1 Then
                    If Mid(modVecCxc, 16, 1) = "1" Then
                        strConcepto = strNum
                    Else
                        strConcepto = strDoc.Trim & "_" & strNum
                    End If
                Else
                    If Mid(modVecCxc, 16, 1) = "1" Then
                        strConcepto = strConcepto & ", " & strNum
                    Else
                        strConcepto = strConcepto & ", " & strDoc.Trim & "_" & strNum
                    End If
                End If
                If modClaveDoc = "" Then
                    modClaveDoc = strDoc.Trim
                Else
                    modClaveDoc = modClaveDoc & ", " & strDoc.Trim
                End If

                ' Asignar_mFac reads the strRef just read from this row.
                Asignar_mFac()

                Try
                    mDoc = strDoc.Trim
                Catch ex4
                    mDoc = ""
                End Try
            End If

            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            grdDoc.CurrentRowIndex = intI + 1
        Next

        Try
            ' When no row received a payment, mDoc takes the document key of the last row read.
            If intKont = 0 Then mDoc = strDoc.Trim
        Catch ex5
            mDoc = ""
        End Try

        If davDoc.Count > 0 Then grdDoc.CurrentRowIndex = 0

        If intKont > 0 Then
            ' When the 15th character of modVecCxc is 1, the client name is left out of the
            ' concept.
            If Mid(modVecCxc, 15, 1) = "1" Then
                strConcepto = "PAGO F/ " & strConcepto & ", " & mFac
            Else
                strConcepto = "PAGO F/ " & strConcepto & ", " & mFac & ", " & strCli
            End If
        Else
            strConcepto = ""
        End If

        ' The concept is cut to its first 150 characters, which can split the last number or
        ' reference.
        strConcepto = Mid(strConcepto, 1, 150)

    End Sub

    Private Sub Inactivar_campos()

        grdDoc.Enabled = False

        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies the current row's document key and number for the caller. With no current row this
    ''' throws, InsertarToolStripButton_Click swallows the error, and the form stays open.
    ''' </summary>
    Private Sub Asigna_campos()

        modClaveDoc = davDoc.Item(grdDoc.CurrentRowIndex)("aDoc").ToString.Trim()
        modClaveNum = davDoc.Item(grdDoc.CurrentRowIndex)("aNum").ToString.Trim()

    End Sub

    Private Sub Tool_tips()

        ToolTip1.SetToolTip(grdDoc, "Doble click en registro para insertar" & vbCr & _
                                         "Click en columna para ordenar" & vbCr & _
                                         "Aplica sólo en opción Total.")

    End Sub

    Private Sub Leer_Cli()

        Try
            bolExisteCli = False
            intDias = 0
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve"
            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            cmdCli.Parameters.AddWithValue("@Cve", ParametroStr(modClaveCli))
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read Then
                    Try
                        strNomCli = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNomCli = ""
                    End Try
                    bolExisteCli = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try

    End Sub

    Private Sub Exhibe_grid()

        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()

            ' The inner join to CxcTip drops documents whose type has no CxcTip row. The left join
            ' to CxcDox keeps documents without extra data, with nulls in those columns. aAbo,
            ' aSal, aSta, aDia and aPago are placeholders that this form fills or edits locally.
            strDoc = "SELECT CxcDoc.CxcDoc_Cve AS aCve, " & _
                            "CxcDoc.CxcDoc_Doc AS aDoc, CxcDoc.CxcDoc_Num AS aNum, " & _
                            "CxcDoc.CxcDoc_Cli AS aCli, " & _
                            "CxcDoc.CxcDoc_Nom AS aNom, CxcDoc.CxcDoc_Fec AS aFec, CxcDoc.CxcDoc_Ven AS aVen, CxcDoc.CxcDoc_Imp AS aImp, " & _
                            "CxcDoc.CxcDoc_Lim AS aLim, 0.00 AS aAbo, 0.00 AS aSal, CxcDoc.CxCDoc_Tca AS aTca, " & _
                            "CxcDoc.CxcDoc_Tip AS aTip, CxcTip.CxcTip_Des AS aDti, CxcDoc.CxcDoc_Pol AS aPol, 0 AS aSta, 0 AS aDia, " & _
                            "0.00 AS aPago, CxcTip.CxcTip_Gpo AS aGpo, '-' AS aGpoCorp, " & _
                            "'-' AS aNomCom, '-' AS aDes, CxcDoc.CxcDoc_Erp AS aErp, " & _
                            "CxcDoc.CxcDoc_Ref AS aRef, " & _
                            "CxcDox.CxcDox_Age AS aAge, CxcDox.CxcDox_NomAge AS aNomAge, CxcDox.CxcDox_Serie AS aSer, CxcDox.CxcDox_Fol AS aFol " & _
                    "FROM CxcDoc INNER JOIN " & _
                            "CxcTip ON CxcDoc.CxcDoc_Tip = CxcTip.CxcTip_Tip LEFT OUTER JOIN " & _
                            "CxcDox ON CxcDoc.CxcDoc_Cve = CxcDox.CxcDox_Cve " & _
                    "WHERE CxcDoc.CxcDoc_Cli = @Cli"

            dapDoc.SelectCommand = New SqlClient.SqlCommand(strDoc, cnnBDCxc)
            dapDoc.SelectCommand.Parameters.AddWithValue("@Cli", ParametroStr(modClaveCli))
            dasDoc = New DataSet

            dapDoc.Fill(dasDoc, "tabDoc")

            datDoc = dasDoc.Tables("tabDoc")

            If Not dasDoc Is Nothing Then
                davDoc = New DataView
                ' The view is the table's DefaultView, so filtering it hides rows from the grid
                ' without removing them from datDoc, which Proceso_Enter sums.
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

    ''' <summary>
    ''' Sums amount, credits and balance over the visible rows only, moving through them with the
    ''' grid's current row. The shown balance is recomputed as charges minus credits, which matches
    ''' the sum of aSal when each row's aSal was set as aImp minus aAbo.
    ''' </summary>
    Private Sub Exhibe_Totales()

        decTotDeb = 0
        decTotHab = 0
        decTotSal = 0

        If davDoc.Count > 0 Then grdDoc.CurrentRowIndex = 0

        For intI = 0 To davDoc.Count - 1
            decTotDeb = decTotDeb + CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aImp"))
            decTotHab = decTotHab + CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aAbo"))
            decTotSal = decTotSal + CDec(davDoc.Item(grdDoc.CurrentRowIndex)("aSal"))
            grdDoc.UnSelect(grdDoc.CurrentRowIndex)
            grdDoc.CurrentRowIndex = intI + 1
        Next

        If davDoc.Count > 0 Then
            ' For example, visible amounts of 1000 and 500 with credits of 400 and 0 give a
            ' balance of 1,100.00.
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

        If davDoc.Count > 0 Then grdDoc.CurrentRowIndex = 0

    End Sub

    Private Sub Inicializar_filtros()

        ' The comparison sign starts from modintSigno. Limite_Fechas then resets the date range to
        ' the span of all movements.
        cmbSigno.SelectedIndex = modintSigno
        txtGpo.Text = ""
        lblGpo.Text = ""
        txtImp.Text = ""
        radTod.Checked = False
        radTot.Checked = False
        Limite_Fechas()

    End Sub

    Private Sub Inicializar_Documento()

        lblDoc.Text = ""
        lblNum.Text = ""
        lblFec.Text = ""
        lblVen.Text = ""
        lblImp.Text = ""
        lblPagos.Text = ""
        lblSaldo.Text = ""
        lblDias.Text = ""

        txtPag.Text = ""
        txtPag.Enabled = False

    End Sub

    ''' <summary>
    ''' Builds a quoted literal for RowFilter expressions and SQL text. Blank input gives the
    ''' unquoted word NULL, and single quotes are doubled, so O'Neil becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then Return "NULL"
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' A Nothing or blank value becomes DBNull. Under SQL Server's default null handling, an
    ''' equality test against DBNull matches no rows, so the query returns nothing.
    ''' </summary>
    Private Function ParametroStr(ByVal strValor As String) As Object

        If strValor Is Nothing OrElse strValor.Trim = "" Then Return DBNull.Value
        Return strValor.Trim
    End Function

    ''' <summary>
    ''' Sets the pickers to the earliest and latest movement dates across the whole CxcCdx table,
    ''' not just this client. An empty table makes MIN and MAX return NULL, CDate fails, and the
    ''' picker falls back to today. The limits are set after the values, using the start value as
    ''' the lower bound for both pickers and today as the upper bound.
    ''' </summary>
    Private Sub Limite_Fechas()
        Try
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()

            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDCxcFec)
            Try
                dtpFechaIni.Value = CDate(cmdFec.ExecuteScalar)
            Catch ex As Exception
                dtpFechaIni.Value = Today
            End Try

            strFec = "SELECT MAX(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDCxcFec)
            Try
                dtpFechaFin.Value = CDate(cmdFec.ExecuteScalar)
            Catch ex As Exception
                dtpFechaFin.Value = Today
            End Try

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

    ''' <summary>
    ''' The value is written through the view's DataRowView, which edits the underlying table row,
    ''' so datDoc.Compute in Proceso_Enter sees the new amount. In radTod mode the target row is
    ''' intI from the loop in grdDoc_Click.
    ''' </summary>
    Private Sub Grabar_Pago()

        Try
            If radTod.Checked Then
                davDoc.Item(intI)("aPago") = decPago
            Else
                davDoc.Item(grdDoc.CurrentRowIndex)("aPago") = decPago
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Inicializar_Documento()

    End Sub

    ''' <summary>
    ''' mRef keeps the last non-empty reference. mFac gets the R: prefix once and then comma-joined
    ''' references, so A1 then A2 gives R:A1,A2. A reference of 0 is still appended.
    ''' </summary>
    Private Sub Asignar_mFac()
        If strRef = "" Then
            Exit Sub
        Else
            mRef = strRef
        End If
        If mFac = "" Then
            mFac = "R:" & strRef
        Else
            mFac = mFac & "," & strRef
        End If
    End Sub

    ''' <summary>
    ''' Resetting the filters does not reload the data, so payments already written to aPago are
    ''' kept.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Inicializar_filtros()
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            Asigna_campos()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends the date range, any balance condition, the group and the client to modFiltros. It
    ''' then passes the filtered view as modDataView with report number 33, shows the report form
    ''' modally, and records the activity through Registra_seguridad once the dialog closes.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor

        modMsg = "DOCUMENTOS"
        strMsg = "Documentos por cobrar"

        Try

            modFiltros = modFiltros & "Del " & dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString

            ' This uses the same condition as Ejecuta_Proceso, so the report describes only a
            ' balance filter that was actually applied.
            If cmbSigno.SelectedIndex <> 0 AndAlso Len(txtImp.Text) <> 0 AndAlso IsNumeric(txtImp.Text) Then
                modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & Format(CDec(txtImp.Text), "#,##0.00")
            End If

            If txtGpo.Text <> "" Then
                modFiltros = modFiltros & ",  L:" & txtGpo.Text & " " & lblGpo.Text.Trim
            End If

            modFiltros = modFiltros & ",  " & lblCli.Text & " " & lblNomCli.Text.Trim
            modRep = 33

            modDataView = davDoc
            Dim frmR As New frmCxc_ImpReportes
            frmR.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Documentos por cobrar " & strMsg
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Cursor.Current = Cursors.Default

    End Sub
End Class
End Namespace
