' Lets the user browse account-statement movements from the vwCdx view, narrow them by name,
' client, group, document, date range and movement type, and then pick one row or print a report.
' Exhibe_grid loads the whole view once into davDoc. Every filter change goes through
' Procesa_grid, which rebuilds davDoc.RowFilter in Ejecuta_Proceso and then refreshes both the
' filtered totals and the database-wide totals. The bLoad flag stops control-change handlers from
' querying while Inicializar_filtros resets the controls. The 32nd character of modVecCxc decides
' whether those handlers refilter at once or wait for the Filter button, and results leave the
' form through module-level variables such as modClaveDoc, modDataView and modRep.
Imports System.Data
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultarCdx
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Each routine that reads a database has its own connection, and its connection string is
    ''' assigned from modstrcnnBDCxc or modstrcnnBDOpe just before it is opened. In VB each name in
    ''' this declaration gets its own New instance.
    ''' </summary>
    Dim cnnBDCxc, cnnBDOpe, cnnBDCxcSal, cnnBDCxcFec As New SqlConnection
    Dim cnnBDCxcDoc As New SqlConnection
    Dim cnnBDOpeCli As New SqlConnection
    Dim cnnBDOpeGpo As New SqlConnection
    Dim claImpTxt As New claseImporteAtexto
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim dapDoc As New SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim strDoc As String
    ''' <summary>
    ''' This is the central filtered view: the grid binds to it, and the totals, row selection,
    ''' sorting and report hand-off all read it. Exhibe_grid replaces it on every reload, so any
    ''' RowFilter and Sort must be applied again afterwards.
    ''' </summary>
    Dim davDoc As New DataView
    Dim datDoc As New DataTable
    Dim darDoc As SqlDataReader
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim dapCli As New SqlDataAdapter
    Dim cmdCli As New SqlCommand
    Dim davCli As New DataView
    Dim datCli As New DataTable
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
    Dim cmdDatos As New SqlCommand
    Dim strDatos As String
    Dim claRegSeg As New claseRegistraSeguridad

    Private strFiltro As String, strFilNombre As String, strFilCli As String, strFilSal As String
    Private strClave, strNomCli As String, strFilFecha As String, strMsg As String, strFilDoc As String
    Private decCar As Decimal, decAbo As Decimal, decSal As Decimal, decLim As Decimal, decDis As Decimal
    Private decTotDeb, decTotHab, decTotSal As Decimal
    ''' <summary>
    ''' intI is the loop index shared by the row loops in Calcular_Saldo, Exhibe_Totales and
    ''' Verificar_NombreEnCdx through For Me.intI, so none of those loops may call another of them.
    ''' </summary>
    Private intDias, intI, intCli As Integer
    Private bolExisteCli, bolExisteDoc, bolExisteGpo As Boolean
    Private strFecha1 As String, strFecha2 As String, strFilGpo As String, strFilTip As String
    Private dr1, dr2 As DataRow
    Private datFecha1, datFecha2, datFecha3, datFecVen, datToday As Date
    ''' <summary>
    ''' While True, the TextChanged, ValueChanged and SelectedIndexChanged handlers skip their
    ''' lookups and refiltering. Load keeps it True only for the duration of Inicializar_filtros.
    ''' </summary>
    Dim bLoad As Boolean = True
    Private decSalTot, decVencTot As Decimal
    Dim strFechaG As String
    Dim strCveCli As String
    Private strFilroAnt As String
    Private strFiltro2 As String
    ''' <summary>
    ''' The order matters here: controls are reset silently, the rows are loaded, missing names are
    ''' backfilled while the view is still unfiltered, and only then is the filter applied and the
    ''' totals shown.
    ''' </summary>
    Private Sub frmCxc_ConsultarCdx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveDoc = ""
        bLoad = True
        Inicializar_filtros()
        bLoad = False
        ' Exhibe_grid must run before Verificar_NombreEnCdx because that routine walks davDoc. At
        ' this point no RowFilter is set, so every loaded row is checked.
        Exhibe_grid()
        Verificar_NombreEnCdx()
        strFiltro = ""
        modClaveCli = 0
        If modClaveCli <> 0 Then
            Me.txtCli.Text() = modClaveCli
        Else
            Exhibe_Totales()
        End If
        Procesa_grid()
        Tool_tips()
        modStrSort = ""
        Me.txtNombre.Focus()
        ' A modStaRep of 1 disables the button that returns the current row to the caller.
        If modStaRep = 1 Then Me.InsertarToolStripButton.Enabled = False
        ' When the 32nd character of modVecCxc is "1", the Filter button is shown and the change
        ' handlers below do not refilter. With any other value, every change refilters immediately
        ' and the button stays hidden.
        If Mid(modVecCxc, 32, 1) <> "1" Then
            Me.FiltrarToolStripButton1.Visible = False
        Else
            Me.FiltrarToolStripButton1.Visible = True
        End If
        Dim rf As New claseResizeForm
        rf.ResizeForm(Me, mWidht, mHeight)
        ' mGrd is pointed at this form's grid before ResizeGrid is called.
        mGrd = Me.grdDoc
        rf.ResizeGrid()
        Me.CenterToScreen()
        Dim c As New claseLogoSierra
        c.clase_ExhibeLogo()
        ' Failures while loading the logo or the icon are swallowed so the form still opens
        ' without them.
        Try
            Me.PicLogo.Image = c.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = c.clase_icon
        Catch ex As Exception
        End Try
        Me.txtNombre.Focus()
    End Sub
    Private Sub txtImp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus
        ' Formatting only happens when a comparison sign other than the first cmbSigno entry is
        ' selected. For example, "1234.5" becomes "1,234.50", and IsNumeric still accepts the
        ' formatted text, so running this again leaves it unchanged.
        If Len(Me.txtImp.Text) <> 0 Then
            If Me.cmbSigno.SelectedIndex <> 0 Then
                If IsNumeric(Me.txtImp.Text) Then Me.txtImp.Text = Format(CDec(Me.txtImp.Text), "#,##0.00")
                If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
            End If
        End If
    End Sub
    Private Sub txtImp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        ' Enter and Down arrow act like leaving the field: they format the amount and refilter
        ' under the same conditions as LostFocus.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtImp.Text) <> 0 Then
                If Me.cmbSigno.SelectedIndex <> 0 Then
                    If IsNumeric(Me.txtImp.Text) Then Me.txtImp.Text = Format(CDec(Me.txtImp.Text), "#,##0.00")
                    If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
                End If
            End If
        End If
    End Sub
    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Enter, Tab and Escape are swallowed so they do not beep or type. Digits, control keys,
        ' "." and "-" pass through, and every other character is blocked.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) _
            Or e.KeyChar = "." Or e.KeyChar = "-" Then
        Else : e.Handled = True
        End If
    End Sub
    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        If Not bLoad Then
            ' The client lookup runs only once the text reaches MaxLength, so partial typing never
            ' queries. Leer_Cli needs cnnBDOpeCli already open, which is why it is opened and
            ' closed around the call.
            If Len(Me.txtCli.Text) = Me.txtCli.MaxLength Then
                If Not bLoad Then
                    cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                    cnnBDOpeCli.Open()
                    strCveCli = Me.txtCli.Text
                    Leer_Cli()
                    cnnBDOpeCli.Close()
                    cnnBDOpeCli.Dispose()
                    ' A known client clears the error marker and refilters. An unknown one beeps,
                    ' flags the box and keeps the focus in it.
                    If bolExisteCli Then
                        Me.ErrorProv.SetError(Me.txtCli, "")
                        If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
                        Me.txtNombre.Focus()
                    Else
                        Beep()
                        Me.ErrorProv.SetError(Me.txtCli, "El cliente no existe")
                        Me.txtCli.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txtCli_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtCli.Text) <> 0 Then
                ' Short keys are left-padded with zeros to five characters, so "12" becomes
                ' "00012". The resulting TextChanged then does the lookup if that length equals
                ' MaxLength.
                Me.txtCli.Text = StrDup(5 - Len(Me.txtCli.Text), "0") & Me.txtCli.Text
            Else
                Me.txtCli.Focus()
            End If
        End If
    End Sub
    Private Sub txtCli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress
        ' Only digits and control keys are accepted. Enter, Tab and Escape are swallowed without
        ' typing anything.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else : e.Handled = True
        End If
    End Sub
    Private Sub txtDoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDoc.TextChanged
        If Not bLoad Then
            ' The lookup fires when the typed length equals modintDigDoc. It checks vwCdx through
            ' Leer_Doc, which takes its SQL from strDoc, so strDoc is set first.
            If Len(Me.txtDoc.Text) = modintDigDoc Then
                strDoc = "SELECT * FROM vwCdx WHERE aDoc = @Doc"
                Leer_Doc()
                If bolExisteDoc Then
                    ' When the document is found, the report type switches to index 1, the
                    ' per-client subtotal report.
                    Me.cmbRep.SelectedIndex = 1
                    If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
                    Me.ErrorProv.SetError(Me.txtDoc, "")
                    Me.txtDoc.Focus()
                Else
                    Beep()
                    Me.ErrorProv.SetError(Me.txtDoc, "El documento no existe")
                    Me.txtDoc.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub txtDoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtDoc.Text) <> 0 Then
                ' Left-pads to modintDigDoc digits so the TextChanged lookup fires. With
                ' modintDigDoc of 6, "45" becomes "000045". An empty box moves on to the amount
                ' field.
                Me.txtDoc.Text = StrDup(modintDigDoc - Len(Me.txtDoc.Text), "0") & Me.txtDoc.Text
            Else
                Me.txtImp.Focus()
            End If
        End If
    End Sub
    Private Sub txtDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else : e.Handled = True
        End If
    End Sub
    Private Sub txtDoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyUp
        ' Up arrow or Escape returns the focus to the name filter.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then Me.txtNombre.Focus()
    End Sub
    Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        If Not bLoad Then
            ' The group is looked up only when the text reaches MaxLength. Leer_Gpo opens and
            ' closes its own connection and sets lblGpo and the error marker.
            If Len(Me.txtGpo.Text) = Me.txtGpo.MaxLength Then
                Leer_Gpo()
                If bolExisteGpo Then
                    If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
                    Me.txtNombre.Focus()
                Else
                    Beep()
                    Me.ErrorProv.SetError(Me.txtGpo, "No existe el grupo")
                End If
            End If
        End If
    End Sub
    Private Sub txtGpo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' A complete three-digit group moves on and an empty one stays put. Anything shorter
            ' is zero-padded, so "7" becomes "007", which raises TextChanged again.
            If Len(Me.txtGpo.Text) = 3 Then
                Me.txtNombre.Focus()
            ElseIf Len(Me.txtGpo.Text) = 0 Then
                Me.txtGpo.Focus()
            Else
                Me.txtGpo.Text = StrDup(3 - Len(Me.txtGpo.Text), "0") & Me.txtGpo.Text
            End If
        End If
    End Sub
    Private Sub txtGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else : e.Handled = True
        End If
    End Sub
    Private Sub mnuConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        Dim f As New frmCxc_ConsultaGrupos
        ' The group picker returns its choice through modClaveGpo. Writing it into txtGpo triggers
        ' the TextChanged lookup.
        f.ShowDialog()
        If modClaveGpo = "" Then
            Me.txtGpo.Focus()
        Else
            Me.txtGpo.Text = modClaveGpo
        End If
    End Sub
    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click
        Dim F As New frmCxc_ConsultaClientes
        ' The client picker returns its choice through modClaveCli, and assigning it to txtCli
        ' triggers the client lookup.
        F.ShowDialog()
        If modClaveCli = "" Then
            Me.txtCli.Focus()
        Else
            Me.txtCli.Text = modClaveCli
        End If
    End Sub
    Private Sub mnuConDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConDoc.Click
        Dim F As New frmCxc_ConsultarDocs
        ' The document picker returns modClaveDoc. A non-empty key is written to txtDoc, which
        ' runs the document lookup.
        F.ShowDialog()
        If Len(modClaveDoc) <> 0 Then
            Me.txtDoc.Text = modClaveDoc
        Else
            Me.txtDoc.Focus()
        End If
    End Sub
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If Not bLoad Then
            If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
        End If
    End Sub
    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If Not bLoad Then
            If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
        End If
    End Sub
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If Not bLoad Then
            If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
        End If
    End Sub
    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
        If Not bLoad Then
            ' A change of comparison sign only matters when an amount has been entered, so nothing
            ' is refiltered otherwise.
            If Len(Me.txtImp.Text) <> 0 Then
                If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
            End If
        End If
    End Sub
    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        If Not bLoad Then
            If Mid(modVecCxc, 32, 1) <> "1" Then Procesa_grid()
        End If
    End Sub
    Private Sub cmbRep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRep.SelectedIndexChanged
        ' chkE is hidden and unchecked on every change and is shown again only for index 1. This
        ' part runs even while bLoad is True.
        Me.chkE.Checked = False
        Me.chkE.Visible = False
        If Not bLoad Then
            ' The indices map to the report kinds named in the print routine: 0 by date, 1 by
            ' client, 2 by type and 3 total documents. Column sorting is allowed only for index 3,
            ' and the gbOrd ordering options appear only for 1 and 2.
            Select Case Me.cmbRep.SelectedIndex
                Case 0
                    Me.grdDoc.AllowSorting = False
                    Me.grdDoc.TableStyles(0).AllowSorting = False
                    gbOrd.Visible = False
                Case 1
                    Me.grdDoc.AllowSorting = False
                    Me.grdDoc.TableStyles(0).AllowSorting = False
                    gbOrd.Visible = True
                    Me.chkE.Visible = True
                Case 2
                    Me.grdDoc.AllowSorting = False
                    Me.grdDoc.TableStyles(0).AllowSorting = False
                    gbOrd.Visible = True
                Case 3
                    Me.grdDoc.AllowSorting = True
                    Me.grdDoc.TableStyles(0).AllowSorting = True
                    gbOrd.Visible = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This runs on both clicks and current-cell changes, so keyboard navigation also updates the
    ''' shared selection variables. A CurrentRowIndex of -1 means there is no row to take.
    ''' </summary>
    Private Sub grdDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.Click, grdDoc.CurrentCellChanged
        If grdDoc.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Me.grdDoc.Select(Me.grdDoc.CurrentRowIndex)
        End If
    End Sub
    Private Sub grdDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDoc.DoubleClick
        If grdDoc.CurrentRowIndex <> -1 Then
            ' Double-clicking returns the row: the shared variables are set and then the form
            ' closes.
            Asigna_campos()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' These figures ignore the grid filter. The balance is SUM(aDeb) minus SUM(aHab) over all of
    ''' vwCdx, so 1500 charged and 400 paid shows 1,100.00. The document, movement and client counts
    ''' follow, the last one from the operations database. A failed or null query shows 0 for that
    ''' figure only.
    ''' </summary>
    Private Sub Calcular_CliSalTotal()
        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        strSum = "SELECT SUM(aDeb) FROM vwCdx "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim dObj As Object = cmdSum.ExecuteScalar()
            If IsDBNull(dObj) Then
                decCar = 0
            Else
                decCar = CType(dObj, Decimal)
            End If
        Catch E As System.Exception
            decCar = 0
        End Try
        strSum = "SELECT SUM(aHab) FROM vwCdx "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim dObj As Object = cmdSum.ExecuteScalar()
            If IsDBNull(dObj) Then
                decAbo = 0
            Else
                decAbo = CType(dObj, Decimal)
            End If
        Catch E As System.Exception
            decAbo = 0
        End Try
        decSalTot = decCar - decAbo
        Me.lblSalTot.Text = Format(decSalTot, "#,##0.00")
        ' decCar is reused here as a plain counter for the document and movement counts. A COUNT
        ' result converts to Decimal through CType.
        strSum = "SELECT COUNT(aDoc) FROM vwDoc "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim dObj As Object = cmdSum.ExecuteScalar()
            If IsDBNull(dObj) Then
                decCar = 0
            Else
                decCar = CType(dObj, Decimal)
            End If
        Catch E As System.Exception
            decCar = 0
        End Try
        Me.lblDoc.Text = decCar.ToString
        strSum = "SELECT COUNT(aCve) FROM vwCdx"
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim dObj As Object = cmdSum.ExecuteScalar()
            If IsDBNull(dObj) Then
                decCar = 0
            Else
                decCar = CType(dObj, Decimal)
            End If
        Catch E As System.Exception
            decCar = 0
        End Try
        Me.lblMovs.Text = decCar.ToString
        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()
        strSum = "SELECT COUNT(aCve) FROM vwCli "
        cmdSum = New SqlCommand(strSum, cnnBDOpe)
        Try
            Dim dObj As Object = cmdSum.ExecuteScalar()
            If IsDBNull(dObj) Then
                intCli = 0
            Else
                intCli = CType(dObj, Integer)
            End If
        Catch E As System.Exception
            intCli = 0
        End Try
        Me.lblTotCli.Text = intCli.ToString
        cnnBDOpe.Close()
        cnnBDOpe.Dispose()
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
    End Sub
    ''' <summary>
    ''' bolExisteGpo starts False and becomes True only when a row is read and its second column can
    ''' be read as a string. That column also becomes the label text. Any error still reaches the
    ''' Finally block, so the reader and connection are closed.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = @Clave"
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            ' ParametroStr sends DBNull for a blank key, so an empty group matches no row.
            cmdGpo.Parameters.AddWithValue("@Clave", ParametroStr(Me.txtGpo.Text))
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        Me.lblGpo.Text = darGpo.GetString(1).Trim
                        bolExisteGpo = True
                    Catch ex As Exception
                        Me.lblGpo.Text = ""
                    End Try
                End If
            End If
        Catch ex As Exception : MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
        ' The error marker is set here, after the connection has been released, from whatever
        ' bolExisteGpo ended as.
        If Not bolExisteGpo Then
            Beep()
            Me.ErrorProv.SetError(Me.txtGpo, "El grupo no existe")
        Else
            Me.ErrorProv.SetError(Me.txtGpo, "")
        End If
    End Sub
    ''' <summary>
    ''' For each index in davDoc, the row at the same position in tabDoc supplies the key aCve and
    ''' the amount aImp. Calcular_DebHab loads the grouped sums for that key, and the first grouped
    ''' row's aHab is taken as paid. The results go back as aAbo and aSal, so an amount of 900 with
    ''' 300 paid stores a balance of 600.
    ''' </summary>
    Private Sub Calcular_Saldo()
        For Me.intI = 0 To Me.davDoc.Count - 1
            Me.grdDoc.UnSelect(intI)
            Try
                Me.dr1 = Me.dasDoc.Tables("tabDoc").Rows(intI)
                strClave = CType(dr1("aCve"), String)
                decCar = CType(dr1("aImp"), Decimal)
                Calcular_DebHab()
                Try
                    Me.dr2 = Me.dasCdx.Tables("tabCdx").Rows(0)
                Catch ex As Exception
                End Try
                Try
                    decAbo = CType(Me.dr2("aHab"), Decimal)
                Catch ex As Exception
                    decAbo = 0.0
                End Try
                decSal = decCar - decAbo
            Catch ex As Exception
            End Try
            Me.dr1("aAbo") = decAbo
            Me.dr1("aSal") = decSal
        Next intI
    End Sub
    ''' <summary>
    ''' Sums debits and credits of CxcCdx per key, document and number, keeping only the groups for
    ''' strClave. For example, rows for one document with Deb 500, Hab 200 and Hab 100 give one row
    ''' with aDeb 500 and aHab 300. The caller must set strClave first, and the result is left in
    ''' dasCdx table "tabCdx".
    ''' </summary>
    Private Sub Calcular_DebHab()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strCdx = "SELECT CxcCdx_Cve AS aCve, CxcCdx_Doc AS aDoc, CxcCdx_Num AS aNum, SUM(CxcCdx_Deb) AS aDeb, SUM(CxcCdx_Hab) AS aHab " & _
                     "FROM CxcCdx " & _
                     "GROUP BY cxcCdx_Cve, CxcCdx_Doc, CxcCdx_Num " & _
                     "HAVING CxcCdx_Cve = @Cve"
            Me.dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxc)
            Me.dapCdx.SelectCommand.Parameters.AddWithValue("@Cve", ParametroStr(strClave))
            dasCdx = New DataSet
            Me.dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
        Catch ex As Exception : MessageBox.Show(ex.Message.ToString)
        Finally : dapCdx.Dispose() : dasCdx.Dispose() : cnnBDCxc.Close() : cnnBDCxc.Dispose() : End Try
    End Sub
    ''' <summary>
    ''' This is the single refresh path used by every filter change. It rebuilds the RowFilter,
    ''' rebinds the grid, totals the filtered rows and then requeries the database-wide figures.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        Me.grdDoc.DataSource = Me.davDoc
        Exhibe_Totales()
        Calcular_CliSalTotal()

    End Sub
    Private Sub Ejecuta_Proceso()
        ' Wildcard characters typed by the user are bracketed by EscapaLike and apostrophes are
        ' doubled afterwards. The pattern is then wrapped in * on both sides, so "ab" matches any
        ' name containing "ab".
        strFilNombre = "(aNom LIKE '*" & Replace(EscapaLike(Me.txtNombre.Text), "'", "''") & "*')"
        strFecha1 = Format(Me.dtpFechaIni.Value.Date, "yyyyMMdd")
        strFecha2 = Format(Me.dtpFechaFin.Value.Date, "yyyyMMdd")
        ' The end bound is the day after the chosen end date with a strict "<", so movements at
        ' any time on the end date are included.
        strFilFecha = "(aFec >= " & PreparaStr(Me.dtpFechaIni.Value.ToShortDateString) & _
                            " AND aFec < " & _
                            PreparaStr(Me.dtpFechaFin.Value.AddDays(1).ToShortDateString) & ")"
        strFilCli = "(aCli = " & PreparaStr(Me.txtCli.Text.Trim) & ")"
        strFilGpo = "(aGpo = " & PreparaStr(Me.txtGpo.Text.Trim) & ")"
        strFilDoc = "(aDoc = " & PreparaStr(Me.txtDoc.Text.Trim) & ")"
        ' Index 0 keeps aNat "0", index 1 keeps aNat "1", and index 2 adds no type condition.
        Select Case cmbTipo.SelectedIndex
            Case 0 : strFilTip = "(aNat = " & PreparaStr("0") & ")"
            Case 1 : strFilTip = "(aNat = " & PreparaStr("1") & ")"
            Case 2 : strFilTip = ""
        End Select
        strFilSal = ""
        strFiltro = ""
        ' Conditions are joined with AND in a fixed order: name, client, group, date, document,
        ' type. Client and group are added only when Val gives a non-zero value, so a blank box or
        ' "000" does not filter. The date range is always added, so the filter is never empty. For
        ' example, name "ab" with type 0 gives "(aNom LIKE '*ab*') AND (aFec >= ... AND aFec <
        ' ...) AND (aNat = '0')".
        If txtNombre.Text <> "" Then strFiltro = strFilNombre
        If Val(txtCli.Text.Trim) <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilCli
            Else
                strFiltro &= " AND " & strFilCli
            End If
        End If
        If Val(txtGpo.Text.Trim) <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilGpo
            Else
                strFiltro &= " AND " & strFilGpo
            End If
        End If
        If strFilSal <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilSal
            Else
                strFiltro &= " AND " & strFilSal
            End If
        End If
        If strFiltro = "" Then
            strFiltro = strFilFecha
        Else
            strFiltro &= " AND " & strFilFecha
        End If
        If txtDoc.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilDoc
            Else
                strFiltro &= " AND " & strFilDoc
            End If
        End If
        If strFilTip <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilTip
            Else
                strFiltro &= " AND " & strFilTip
            End If
        End If
        Me.davDoc.RowFilter = strFiltro
        ' The same filter text is also published in modStrFiltro for code outside this form.
        modStrFiltro = strFiltro
        If Len(Me.txtImp.Text) <> 0 AndAlso IsNumeric(Me.txtImp.Text) Then
            Me.txtImp.Text = Format(CDec(Me.txtImp.Text), "#,##0.00")
        End If
    End Sub
    Private Sub Inactivar_campos()
        Me.grdDoc.Enabled = False
        Me.NuevoToolStripButton.Enabled = False
        Me.InsertarToolStripButton.Enabled = False
    End Sub
    Private Sub Asigna_campos()
        ' The grid is bound to davDoc, so the current row index addresses the same row of the
        ' view. The document, number, client, name and credit amount are copied into module
        ' variables for the caller and for receipt printing.
        modClaveDoc = Me.davDoc.Item(Me.grdDoc.CurrentRowIndex)("aDoc").ToString.Trim
        modClaveNum = Me.davDoc.Item(Me.grdDoc.CurrentRowIndex)("aNum").ToString.Trim
        modClaveCli = Me.davDoc.Item(Me.grdDoc.CurrentRowIndex)("aCli").ToString.Trim
        modClaveNom = Me.davDoc.Item(Me.grdDoc.CurrentRowIndex)("aNom").ToString.Trim
        modClaveAbo = Me.davDoc.Item(Me.grdDoc.CurrentRowIndex)("aHab")
    End Sub
    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(Me.grdDoc, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub
    ''' <summary>
    ''' The caller must open cnnBDOpeCli and set strCveCli before calling this. The routine reads
    ''' from that connection but does not close it, which lets Verificar_NombreEnCdx call it once
    ''' per row on a single connection. The name is taken from the third column of OpeCli, and an
    ''' unreadable name becomes empty while bolExisteCli is still True.
    ''' </summary>
    Private Sub Leer_Cli()
        Try
            bolExisteCli = False
            intDias = 0
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve"
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            cmdCli.Parameters.AddWithValue("@Cve", ParametroStr(strCveCli))
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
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
            If darCli IsNot Nothing Then darCli.Close()
        End Try
    End Sub
    Private Sub Leer_Doc()
        Try : bolExisteDoc = False : cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc : cnnBDCxcDoc.Open()
            cmdDoc = New SqlCommand(strDoc, cnnBDCxcDoc) : cmdDoc.Parameters.AddWithValue("@Doc", ParametroStr(Me.txtDoc.Text)) : dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxcDoc)
            darDoc = cmdDoc.ExecuteReader : If darDoc.HasRows Then : If darDoc.Read Then : bolExisteDoc = True : End If : End If
        Catch ex As Exception : MessageBox.Show(ex.Message.ToString) : Finally : cmdDoc.Dispose() : dapDoc.Dispose() : If darDoc IsNot Nothing Then darDoc.Close()
            cnnBDCxcDoc.Close() : cnnBDCxcDoc.Dispose() : End Try
    End Sub
    ''' <summary>
    ''' Loads every vwCdx row, ordered by document, nature and date, into "tabDoc". davDoc is
    ''' replaced with that table's DefaultView and bound to the grid, so any previous RowFilter is
    ''' lost until Procesa_grid runs. Errors are shown in a message box and the connection is still
    ''' closed.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try : cnnBDCxc.ConnectionString = modstrcnnBDCxc : cnnBDCxc.Open()
            strDoc = "SELECT * FROM vwCdx ORDER BY aDoc, aNat, aFec" : dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxc)
            dasDoc = New DataSet : dapDoc.Fill(dasDoc, "tabDoc") : datDoc = dasDoc.Tables("tabDoc")
            If Not dasDoc Is Nothing Then : davDoc = New DataView : davDoc = dasDoc.Tables("tabDoc").DefaultView : Me.grdDoc.DataSource = Me.davDoc : End If
        Catch ex As Exception : MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally : dapDoc.Dispose() : dasDoc.Dispose() : cnnBDCxc.Close() : cnnBDCxc.Dispose() : End Try
    End Sub
    ''' <summary>
    ''' The period totals cover only the rows that pass the current filter. CDec throws on DBNull,
    ''' so aDeb and aHab must never be null in vwCdx. With an empty view the labels show zero figures.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDeb = 0 : decTotHab = 0 : decTotSal = 0
        For Me.intI = 0 To Me.davDoc.Count - 1
            decTotDeb += CDec(Me.davDoc.Item(intI)("aDeb"))
            decTotHab += CDec(Me.davDoc.Item(intI)("aHab"))
            ' Each visited row is also unselected, which clears any highlighted rows left from the
            ' previous filter.
            Me.grdDoc.UnSelect(intI)
        Next intI
        ' For example, two rows with aDeb 1000 and 0 and aHab 0 and 250 show 2 movements, charges
        ' of 1,000.00, credits of 250.00 and a balance of 750.00.
        If Me.davDoc.Count > 0 Then : decTotSal = decTotDeb - decTotHab
            Me.lblMov.Text = Format(Me.davDoc.Count, "##0")
            Me.lblCar.Text = Format(decTotDeb, "#,##0.00") : Me.lblAbo.Text = Format(decTotHab, "#,##0.00")
            Me.lblSal.Text = Format(decTotSal, "#,##0.00")
        Else : Me.lblMov.Text = Format(0, "##0")
            Me.lblCar.Text = Format(0, "#,##0.00") : Me.lblAbo.Text = Format(0, "#,##0.00")
            Me.lblSal.Text = Format(0, "#,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' Builds a client list joined to the city table, with zero-valued placeholder columns for
    ''' balances and aging buckets, and exposes it as davCli. It is not bound to any control in this
    ''' form.
    ''' </summary>
    Private Sub Exhibe_Cli()
        Try : cnnBDOpe.ConnectionString = modstrcnnBDOpe : cnnBDOpe.Open() : strCli = "SELECT OpeCli_Cve AS aCli, OpeCli_Rfc AS aRfc, OpeCli_Nom AS aNom, OpeCli_Dom AS aDom, OpeCli_Col AS aCol, " & _
        "OpeCli_Ciu AS aCiu, OpeCiu_Ciu AS aNci, OpeCli_Cp AS aCp, OpeCli_Tel AS aTel, OpeCli_Fax AS aFax, OpeCli_Ema AS aEma, OpeCli_Fol AS aFol, OpeCli_Cur AS aCur, " & _
        "OpeCli_Gpo AS aGpo, OpeCli_Sel AS aSel, OpeCli_Tte AS aTte, OpeCli_Top AS aTop, OpeCli_Cta AS aCta, OpeCli_CtaNom AS aCtaNom, OpeCli_Ct2 AS aCt2, OpeCli_Ct2Nom AS aCt2Nom, " & _
        "OpeCli_Dia AS aDia, OpeCli_Cre AS aCre, 0.00 AS aIni, 0.00 AS aCar, 0.00 AS aAbo, 0.00 AS aSal, 0 AS aNca, 0 AS Nabo, 0.00 AS aPor, 0.00 AS aVen, 0.00 AS a30, 0.00 AS a60, 0.00 AS a90, 0.00 AS aM90, " & _
        "OpeCli_NomCom AS aNomCom, 0.00 AS aVenDia " & _
        "FROM OpeCli INNER JOIN OpeCiu ON OpeCli_Ciu = OpeCiu_Cve ORDER BY aCli" : dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet : dapCli.Fill(dasCli, "tabCli") : datCli = dasCli.Tables("tabCli")
            If Not dasCli Is Nothing Then : davCli = New DataView : davCli = dasCli.Tables("tabCli").DefaultView : End If
        Catch ex As Exception : MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally : dapCli.Dispose() : dasCli.Dispose() : cnnBDOpe.Close() : cnnBDOpe.Dispose() : End Try
    End Sub
    Private Sub Inicializar_filtros()
        ' Clearing the client, group and document boxes leaves them shorter than any lookup
        ' length, so their TextChanged handlers do no lookup. The sign and amount come from
        ' modintSigno and moddecImp, and cmbRep 3 and cmbTipo 2 select the total report with no
        ' type condition.
        Me.txtNombre.Text = "" : Me.txtCli.Text = "" : Me.txtGpo.Text = "" : Me.lblGpo.Text = "" : Me.txtDoc.Text = ""
        Me.cmbRep.SelectedIndex = 3 : Me.cmbSigno.SelectedIndex = modintSigno : Me.txtImp.Text = moddecImp
        Limite_Fechas() : Me.cmbTipo.SelectedIndex = 2
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' A blank value becomes the filter keyword NULL. Otherwise apostrophes are doubled and the
        ' value is quoted, so O'Neil becomes 'O''Neil'.
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
    Private Function EscapaLike(ByVal strValor As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strValor
            ' The characters *, %, [ and ] are wrapped in brackets so a DataView LIKE pattern
            ' treats them literally. For example, "50%" becomes "50[%]".
            If c = "*"c Or c = "%"c Or c = "["c Or c = "]"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function
    Private Function ParametroStr(ByVal strValor As String) As Object
        ' Nothing or whitespace becomes DBNull.Value, which makes an equality parameter match no
        ' row. Any other value is sent trimmed.
        If strValor Is Nothing OrElse strValor.Trim = "" Then
            Return DBNull.Value
        Else
            Return strValor.Trim
        End If
    End Function
    Private Sub Limite_Fechas()
        Try
            ' The pickers are first opened to their widest range so that assigning the database
            ' dates cannot fall outside a range left over from an earlier call.
            Me.dtpFechaIni.MinDate = DateTimePicker.MinimumDateTime
            Me.dtpFechaIni.MaxDate = DateTimePicker.MaximumDateTime
            Me.dtpFechaFin.MinDate = DateTimePicker.MinimumDateTime
            Me.dtpFechaFin.MaxDate = DateTimePicker.MaximumDateTime
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                ' On an empty CxcCdx, MIN and MAX return DBNull, the cast throws and the picker
                ' falls back to today. The same applies to the end date below.
                Me.dtpFechaIni.Value = CType(cmdFec.ExecuteScalar(), Date)
                Me.datFecha1 = Me.dtpFechaIni.Value
            Catch ex As Exception
                Me.dtpFechaIni.Value = Today.Date
                Me.datFecha1 = Today.Date
            End Try
            strFec = "SELECT MAX(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                Me.dtpFechaFin.Value = CType(cmdFec.ExecuteScalar(), Date)
                Me.datFecha2 = Me.dtpFechaFin.Value
            Catch ex As Exception
                Me.dtpFechaFin.Value = Today.Date
                Me.datFecha2 = Today.Date
            End Try
            ' Both pickers are then limited to the earliest and latest movement dates, so neither
            ' can select a date outside the stored data.
            Me.dtpFechaIni.MinDate = Me.dtpFechaIni.Value
            Me.dtpFechaIni.MaxDate = Me.dtpFechaFin.Value
            Me.dtpFechaFin.MinDate = Me.dtpFechaIni.Value
            Me.dtpFechaFin.MaxDate = Me.dtpFechaFin.Value
        Catch ex As Exception
        Finally
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Runs once per load, before filtering. For each row whose aNom is empty, the client name is
    ''' read by aCli through Leer_Cli and written both into the view row and to every CxcCdx row
    ''' with that key. Both connections stay open for the whole loop because Leer_Cli and
    ''' Actualiza_datos2 expect them open.
    ''' </summary>
    Private Sub Verificar_NombreEnCdx()
        cnnBDCxc.ConnectionString = modstrcnnBDCxc : cnnBDCxc.Open() : cnnBDOpeCli.ConnectionString = modstrcnnBDOpe : cnnBDOpeCli.Open()
        For Me.intI = 0 To Me.davDoc.Count - 1
            Try : strClave = CType(Me.davDoc(intI)("aCve").Trim(), String)
            Catch ex As Exception : strClave = "" : End Try
            Try : strCveCli = CType(Me.davDoc(intI)("aCli"), String)
            Catch ex As Exception : strCveCli = "" : End Try
            Try : strNomCli = CType(Me.davDoc(intI)("aNom").Trim(), String)
            Catch ex As Exception : strNomCli = "" : End Try
            If strNomCli = "" Then
                ' Leer_Cli resets nothing in strNomCli before reading, but strNomCli is empty
                ' here. It therefore stays empty when the client is not found, and the update
                ' below is skipped.
                strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve" : Leer_Cli()
                If strNomCli <> "" Then : Me.davDoc(intI)("aNom") = strNomCli
                    Try : strDoc = "UPDATE CxcCdx SET CxcCdx_Nom = @Nom" & _
                                " WHERE CxcCdx_Cve = @Cve"
                        Me.dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc) : strDatos = strDoc
                        Actualiza_datos2(New SqlParameter("@Nom", ParametroStr(strNomCli)), New SqlParameter("@Cve", ParametroStr(strClave)))
                    Catch ex As Exception
                    Finally : Me.dapDoc.Dispose() : End Try
                End If
            End If
        Next intI : cnnBDOpeCli.Close() : cnnBDOpeCli.Dispose() : cnnBDCxc.Close() : cnnBDCxc.Dispose()
    End Sub
    ''' <summary>
    ''' Runs strDatos on cnnBDCxc with the given parameters. The caller must set strDatos and have
    ''' cnnBDCxc open, and a failure is only reported in a message box.
    ''' </summary>
    Private Sub Actualiza_datos2(ByVal ParamArray parSql() As SqlParameter)
        Try : cmdDatos = New SqlCommand(strDatos, cnnBDCxc) : cmdDatos.Parameters.AddRange(parSql) : cmdDatos.ExecuteNonQuery()
        Catch ex As Exception : MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally : cmdDatos.Dispose() : End Try
    End Sub
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' bLoad is False at this point, so the handlers of the controls reset by
        ' Inicializar_filtros may refilter the old view. Exhibe_grid then reloads the data and
        ' Procesa_grid applies the fresh filter.
        Inicializar_filtros() : Exhibe_grid() : Procesa_grid() : Cursor.Current = Cursors.Default
    End Sub
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        ' Any error while copying the row, such as when no row is current, is ignored and the form
        ' stays open.
        Try : Asigna_campos() : Me.Close() : Catch ex As Exception : End Try
    End Sub
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim F As frmCxc_ImpReportes, R As Boolean = True
        Cursor.Current = Cursors.WaitCursor
        ' The view is refiltered first so the report reflects the controls as they are now.
        Procesa_grid()
        modFiltros = ""
        Select Case Me.cmbRep.SelectedIndex
            Case 0 : strMsg = "Subtotal por fecha"
            Case 1 : strMsg = "Subtotal por cliente"
            Case 2 : strMsg = "Subtotal por tipo"
            Case 3 : strMsg = "Total documentos"
        End Select
        ' Receipt mode prints only for the row last taken by Asigna_campos, and only when its
        ' credit amount modClaveAbo is non-zero. That amount is converted to words with currency
        ' "P" for the report form. The activity is recorded whether or not a receipt was printed,
        ' and the regular report is then skipped.
        If Me.chkRec.Checked Then
            If modClaveAbo <> 0 Then
                claImpTxt.Clase_DblImporte = CDbl(modClaveAbo)
                claImpTxt.Clase_StrImporte = ""
                claImpTxt.Clase_StrMoneda = "P"
                claImpTxt.Clase_ConvierteImporteAtexto()
                modImptxt = claImpTxt.Clase_StrImporte
                modImpTexto = modImptxt
                mintRep = 0
                modRep = 25
                F = New frmCxc_ImpReportes
                F.ShowDialog()
            Else
                MessageBox.Show("Sólo se imprimen recibos para abonos." & Chr(13) & "Seleccionó un cargo...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            strTipo = "R"
            strActividad = "Reporte: Movimientos " & strMsg
            Registra_seguridad()
            Exit Sub
        End If
        Try
            modFiltros = strMsg
            ' modFiltros becomes the printed caption. It starts with the report kind and date
            ' range, then adds the sign and amount, client name, group and movement type when they
            ' apply.
            modFiltros &= " - Del " & dtpFechaIni.Value.ToShortDateString() & " al " & dtpFechaFin.Value.ToShortDateString()
            If Me.cmbSigno.SelectedIndex <> 0 Then
                If Len(Me.txtImp.Text) <> 0 AndAlso IsNumeric(Me.txtImp.Text) Then
                    modFiltros &= ",  Saldo " & Me.cmbSigno.Text & " " & Format(CDec(Me.txtImp.Text), "#,##0.00")
                End If
            End If
            If Me.txtCli.Text <> "" Then
                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe : cnnBDOpeCli.Open() : strCveCli = Me.txtCli.Text
                Leer_Cli() : cnnBDOpeCli.Close() : cnnBDOpeCli.Dispose()
                If bolExisteCli Then modFiltros &= ",  " & Me.txtCli.Text & " " & strNomCli
            End If
            If Me.txtGpo.Text <> "" Then
                modFiltros &= ",  L:" & Me.txtGpo.Text & " " & Me.lblGpo.Text.Trim
            End If
            ' Each report kind sets the view's sort order and a report code in modRep. chkRep
            ' picks the alternative code, and radNum chooses sorting by key or by name or
            ' description.
            Select Case Me.cmbRep.SelectedIndex
                Case 0
                    davDoc.Sort = "aFec, aCve"
                    If Me.chkRep.Checked = True Then
                        modRep = 17
                    Else
                        modRep = 14
                    End If
                Case 1
                    If Me.radNum.Checked Then
                        Me.davDoc.Sort = "aCli, aCve, aFec"
                    Else
                        Me.davDoc.Sort = "aNom, aCve, aFec"
                    End If
                    If Me.chkRep.Checked = True Then
                        modRep = 18
                    Else
                        Select Case Me.chkE.Checked
                            Case False : mTipRep = 0
                            ' R is always True, so this case matches a checked chkE and sets
                            ' mTipRep to 1.
                            Case R : mTipRep = 1
                        End Select
                        modRep = 15
                    End If
                Case 2
                    If Me.radNum.Checked Then
                        Me.davDoc.Sort = "aTip, aCve, aFec"
                    Else
                        Me.davDoc.Sort = "aDti, aCve, aFec"
                    End If
                    If Me.chkRep.Checked = True Then
                        modRep = 19
                    Else
                        modRep = 16
                    End If
                Case 3
                    Me.davDoc.Sort = "aCve, aFec"
                    If Me.chkRep.Checked = True Then
                        modRep = 20
                    Else
                        mTipRep = 0
                        modRep = 6
                    End If
            End Select
            If strFilTip <> "" Then : modFiltros &= ",  " & cmbTipo.SelectedItem : End If
            ' The filtered and sorted view itself is handed to the report form through
            ' modDataView. The chkDoc option then overrides the chosen report with mTipRep 1 and
            ' modRep 6.
            modDataView = Me.davDoc
            If Me.chkDoc.Checked Then : mTipRep = 1 : modRep = 6 : End If
            F = New frmCxc_ImpReportes
            F.ShowDialog()
            ' After the report form closes, strTipo and strActividad are set before
            ' Registra_seguridad is called.
            strTipo = "R"
            strActividad = "Reporte: Movimientos " & strMsg
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub FiltrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrarToolStripButton1.Click
        Cursor.Current = Cursors.WaitCursor
        ' This button is the only refresh path when the modVecCxc flag turns off live refiltering.
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
