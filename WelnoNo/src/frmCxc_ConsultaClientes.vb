' Loads a client list from the database into a DataView bound to grdCli, then narrows it in memory
' through RowFilter built from name, group, selection, zone and corporate-group boxes. Each code
' box accepts only digits and is zero-padded to three characters on Enter or Down. Once a box is
' full, its key is looked up in its own table to check it and to fetch a description, and only
' then is the grid refiltered. Double-click or Insertar writes the chosen key to modClaveCli and
' closes the form. Printing hands the filtered view and a readable filter caption to a report form
' and then logs the action. Exhibe_grid must run before Procesa_grid, because it replaces davCli,
' the view the filters act on.
Imports System.data.sqlclient
Imports System.IO
Namespace WelnoNo
Public Class frmCxc_ConsultaClientes
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Shared by Exhibe_grid and Leer_Grupo. Each call sets ConnectionString again before Open
    ''' because the same field is closed and disposed in every Finally block.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDOpeCdxIns As New SqlConnection
    Dim cnnBDOpeCdx As New SqlConnection
    Dim cnnBDOpeGpo As New SqlConnection
    Dim cnnBDOpeZon As New SqlConnection
    Dim cnnBDOpeSel As New SqlConnection
    Dim dapCli As New SqlDataAdapter
    Dim dasCli As New DataSet
    Dim cmdCli As New SqlCommand
    Dim strCli As String
    ''' <summary>
    ''' View bound to grdCli. Exhibe_grid replaces it with the loaded table's DefaultView,
    ''' Ejecuta_Proceso sets its RowFilter, Asigna_campos reads the picked row from it, and printing
    ''' passes it on through modDataView.
    ''' </summary>
    Dim davCli As New DataView
    Dim datCli As New DataTable
    Dim dapZon As New SqlDataAdapter
    Dim cmdZon As New SqlCommand
    Dim darZon As SqlDataReader
    Dim dasZon As New DataSet
    Dim strZon As String
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim dapSel As New SqlDataAdapter
    Dim cmdSel As New SqlCommand
    Dim darSel As SqlDataReader
    Dim dasSel As New DataSet
    Dim strSel As String
    Dim dapCdxIns As New SqlDataAdapter
    Dim dasCdxIns As New DataSet
    Dim cmdCdxIns As New SqlCommand
    Dim strCdxIns As String
    Dim davCdxIns As New DataView
    Dim datCdxIns As New DataTable
    Dim claRegSeg As New claseRegistraSeguridad
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim bolExisteCli As Boolean
    Dim BolExisteBas As Boolean
    ''' <summary>
    ''' Set by both Leer_Gpo and Leer_GpoCorp, so it only reflects the most recent call; the
    ''' handlers read it immediately after calling.
    ''' </summary>
    Dim bolExisteGpo As Boolean
    Dim bolExisteSel As Boolean
    Dim bolExisteZon As Boolean
    Dim intI As Integer
    Dim intJ As Integer
    Dim intReg As Integer
    ''' <summary>
    ''' Description of the last group read. It feeds the print caption, so txtCorp_TextChanged saves
    ''' and restores it around the corporate lookup.
    ''' </summary>
    Dim strGpoDes As String
    Dim strSelDes As String
    Dim strNomImg As String
    Dim strZonDes As String
    ''' <summary>
    ''' Name of the corporate group, kept apart from strGpoDes and used only in the "Corp:" part of
    ''' the print caption.
    ''' </summary>
    Dim strNomGpoCorp As String
    Dim strNomGpo As String
    Dim strFiltro As String
    Dim strFilNombre As String
    Dim strFilTip As String
    Dim strFilGpo As String
    Dim strFilSel As String
    Dim strFilZon As String
    Dim strMsg As String
    Dim strFilGpoCorp As String
    Dim fs As FileStream
    Dim br As BinaryReader

    Private Sub frmCxc_ConsultaClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first, so a caller reading modClaveCli after the form closes gets an empty key
        ' unless a row was picked through Asigna_campos.
        modClaveCli = ""
        Inicializar_filtros()
        ' Exhibe_grid loads the data and replaces davCli, and only then can Procesa_grid filter it
        ' and show the row count.
        Exhibe_grid()
        Procesa_grid()
        Tool_tips()
        modStrSort = ""
        strGpoDes = ""
        strSelDes = ""
        ' With modStaRep = 1 the Insertar button is disabled, but double-clicking a row still
        ' calls Asigna_campos.
        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If
        'Ajuste de tamaño del grid
        Dim clase_ResizeForm As New claseResizeForm
        clase_ResizeForm.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCli
        clase_ResizeForm.ResizeGrid()
        Me.CenterToScreen()
        'Exhibe el logo para este formulario
        Dim clase_LogoSierra As New claseLogoSierra
        clase_LogoSierra.clase_ExhibeLogo()
        ' Logo and icon failures are swallowed so the form still opens without them.
        Try
            PicLogo.Image = clase_LogoSierra.clase_picLogo1c
        Catch excepcion As Exception
        End Try
        Try
            Me.Icon = clase_LogoSierra.clase_icon
        Catch excepcion As Exception
        End Try
        txtNombre.Focus()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        ' The lookup only runs when the text reaches MaxLength. If MaxLength is 3, typing "7" does
        ' nothing until Enter pads it to "007", which then fires this handler again and triggers
        ' the check.
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            Leer_Gpo()
            ' On an unknown group the grid is not refiltered and focus stays on the box; a valid
            ' key refilters and moves focus on to txtSel.
            If Not bolExisteGpo Then
                Beep()
                ErrorProv.SetError(txtGpo, "No existe el grupo")
                txtGpo.Focus()
            Else
                Procesa_grid()
                ErrorProv.SetError(txtGpo, "")
                txtSel.Focus()
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtGpo.Text) <> 0 Then
                ' Left-pads with zeros to three characters: "5" gives StrDup(2,"0") & "5" = "005",
                ' and "42" gives "042". Text that is already three long gets zero zeros.
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        ' KeyPress fires after KeyDown, so padding is already done. Marking these keys handled
        ' keeps them from being inserted into the box as characters.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' Only digits and control characters such as Backspace reach the box. Char.IsNumber also
        ' accepts other Unicode numeric characters, not just 0–9.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtSel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSel.TextChanged
        If Len(txtSel.Text) = txtSel.MaxLength Then
            Leer_Sel()
            If Not bolExisteSel Then
                Beep()
                ErrorProv.SetError(txtSel, "No existe la selección")
                txtSel.Focus()
            Else
                Procesa_grid()
                ErrorProv.SetError(txtSel, "")
                txtZon.Focus()
            End If
        End If
    End Sub

    Private Sub txtSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSel.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtSel.Text) <> 0 Then
                txtSel.Text = StrDup(3 - Len(txtSel.Text), "0") & txtSel.Text
            End If
        End If
    End Sub

    Private Sub txtSel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSel.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtZon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZon.TextChanged
        If Len(txtZon.Text) = txtZon.MaxLength Then
            Leer_Zon()
            If Not bolExisteZon Then
                Beep()
                ErrorProv.SetError(txtZon, "No existe la zona")
                txtZon.Focus()
            Else
                Procesa_grid()
                ErrorProv.SetError(txtZon, "")
                txtNombre.Focus()
            End If
        End If
    End Sub

    Private Sub txtZon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZon.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtZon.Text) <> 0 Then
                txtZon.Text = StrDup(3 - Len(txtZon.Text), "0") & txtZon.Text
            End If
        End If
    End Sub

    Private Sub txtZon_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZon.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCorp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorp.TextChanged
        If Len(txtCorp.Text) = txtCorp.MaxLength Then
            ' Leer_GpoCorp rebuilds this same query itself.
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtCorp.Text)
            ' Leer_GpoCorp overwrites strGpoDes. The value is saved so the description from
            ' txtGpo, which the print caption uses, survives, and the corporate name is moved into
            ' strNomGpoCorp.
            Dim strGpoDesAnt As String = strGpoDes
            Leer_GpoCorp()
            strNomGpoCorp = strGpoDes
            strGpoDes = strGpoDesAnt
            ' bolExisteGpo here is the result of Leer_GpoCorp, because it was just called.
            If bolExisteGpo Then
                Procesa_grid()
                ErrorProv.SetError(txtCorp, "")
                txtGpo.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtCorp, "No existe el grupo")
                txtCorp.Focus()
            End If
        End If
    End Sub

    Private Sub txtCorp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCorp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCorp.Text) <> 0 Then
                ' An empty corporate box on Enter or Down simply moves on to txtGpo, so this
                ' filter can be skipped.
                txtCorp.Text = StrDup(3 - Len(txtCorp.Text), "0") & txtCorp.Text
            Else
                txtGpo.Focus()
            End If
        End If
    End Sub

    Private Sub txtCorp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorp.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmbTip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Procesa_grid()
    End Sub

    Private Sub mnuConSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConSel.Click
        modAc = 0
        Dim forma As New frmCxc_ConsultarSelecciones
        forma.ShowDialog()
        ' The dialog returns its choice through modClaveSel; an empty value means nothing was
        ' picked.
        If modClaveSel = "" Then
            txtSel.Focus()
        Else
            ' Setting the text can also fire txtSel_TextChanged, which validates a full-length key
            ' and refilters. Procesa_grid then runs again regardless.
            txtSel.Text = modClaveSel
            Procesa_grid()
            txtNombre.Focus()
        End If
    End Sub

    Private Sub cmnuGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuGpo.Click
        Dim forma As New frmCxc_ConsultaGrupos
        forma.ShowDialog()
        If modClaveGpo = "" Then
            txtGpo.Focus()
        Else
            txtGpo.Text = modClaveGpo
            Procesa_grid()
            ' Leer_Grupo fills strGpoDes for the print caption without changing bolExisteGpo.
            Leer_Grupo()
            txtSel.Focus()
        End If
    End Sub

    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.Click, grdCli.CurrentCellChanged
        ' CurrentRowIndex is -1 when the grid has no current row. Handling CurrentCellChanged as
        ' well keeps the whole-row highlight when the keyboard moves the cell.
        If Me.grdCli.CurrentRowIndex <> -1 Then
            grdCli.Select(grdCli.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCli_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick
        If Me.grdCli.CurrentRowIndex <> -1 Then
            ' The grid is bound to davCli, so the current index refers to the filtered and sorted
            ' view order that Asigna_campos reads.
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        ' Rebinding picks up the view object that Exhibe_grid may have replaced. lblTot counts
        ' only the rows that pass the filter.
        grdCli.DataSource = davCli
        lblTot.Text = davCli.Count.ToString
    End Sub

    ''' <summary>
    ''' Joins the clauses for the non-empty boxes with AND into a DataView expression; an empty
    ''' result clears the filter. For example, txtGpo "005" and txtZon "012" give (aGpo = '005') AND
    ''' (aZon = '012'). The same text is shared through modStrFiltro.
    ''' </summary>
    Private Sub Ejecuta_Proceso()
        ' DataView LIKE with * at both ends gives a substring match. Quotes are doubled, so O'Neil
        ' becomes (aNom LIKE '*O''Neil*'), and *, %, [ and ] typed by the user are bracketed so
        ' they match literally.
        strFilNombre = "(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')"
        ' Every clause is built even for empty boxes, where PreparaStr yields NULL, but only the
        ' clauses for non-empty boxes are used below.
        strFilGpo = "(aGpo = " & PreparaStr(txtGpo.Text) & ")"
        strFilGpoCorp = "(aFam = " & PreparaStr(txtCorp.Text) & ")"
        ' Treats aSel as a string of one-character marks and requires a '1' at the position given
        ' by the selection number. txtSel "004" gives (SUBSTRING(aSel,4,1) = '1'), since DataView
        ' SUBSTRING is 1-based. PreparaStr(1) turns the integer into "'1'".
        strFilSel = "(SUBSTRING(aSel," & Val(txtSel.Text) & ",1) = " & PreparaStr(1) & ")"
        strFilZon = "(aZon = " & PreparaStr(txtZon.Text) & ")"
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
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
        If txtZon.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilZon
            Else
                strFiltro = strFiltro & " AND " & strFilZon
            End If
        End If
        If txtCorp.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilGpoCorp
            Else
                strFiltro = strFiltro & " AND " & strFilGpoCorp
            End If
        End If
        davCli.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Inactivar_campos()
        grdCli.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub

    Private Sub Asigna_campos()
        ' Trims the key so callers get it without padding.
        modClaveCli = davCli(grdCli.CurrentRowIndex).Item("aCve").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    ''' <summary>
    ''' Loads the client rows once from the database; the text boxes then filter only in memory.
    ''' Column aliases such as aCve, aNom, aGpo, aSel, aZon and aFam are the names that
    ''' Ejecuta_Proceso and Asigna_campos depend on.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' With mZon = "1", only clients whose zone equals one of mZon1 to mZon8 are loaded. An
            ' empty slot becomes aZon = NULL through PreparaStr, which matches no rows under
            ' standard SQL null comparison, so unused slots add nothing.
            If mZon = "1" Then
                strCli = "SELECT * FROM vwCli WHERE aZon = " & PreparaStr(mZon1) & " OR aZon = " & PreparaStr(mZon2) & " OR aZon = " & PreparaStr(mZon3) & " OR aZon = " & PreparaStr(mZon4) & " OR aZon = " & PreparaStr(mZon5) & " OR aZon = " & PreparaStr(mZon6) & " OR aZon = " & PreparaStr(mZon7) & " OR aZon = " & PreparaStr(mZon8)
            Else
                ' The other path joins OpeCli to OpeCiu on the city key. LEFT OUTER JOIN keeps
                ' clients with no matching city, leaving aNoc, aEdo and aPai empty.
                strCli = "SELECT TOP (100) PERCENT OpeCli.OpeCli_Cve AS aCve, OpeCli.OpeCli_Rfc AS aRfc, OpeCli.OpeCli_Nom AS aNom, OpeCli.OpeCli_Dom AS aDom, OpeCli.OpeCli_Col AS aCol, OpeCli.OpeCli_Ciu AS aCiu, OpeCiu.OpeCiu_Ciu AS aNoc, OpeCiu.OpeCiu_Edo AS aEdo, OpeCiu.OpeCiu_Pai AS aPai, OpeCli.OpeCli_Cp AS aCp, OpeCli.OpeCli_Tel AS aTel, OpeCli.OpeCli_Fax AS aFax, OpeCli.OpeCli_Ema AS aEma, OpeCli.OpeCli_Fol AS aFol, OpeCli.OpeCli_Cur AS aCur, OpeCli.OpeCli_Gpo AS aGpo, OpeCli.OpeCli_Sel AS aSel, OpeCli.OpeCli_Tte AS aTte, OpeCli.OpeCli_Top AS aTop, OpeCli.OpeCli_Cta AS aCta, OpeCli.OpeCli_CtaNom AS aCtaNom, OpeCli.OpeCli_Ct2 AS aCt2, OpeCli.OpeCli_Ct2Nom AS aCt2Nom, OpeCli.OpeCli_TabPre AS aTabPre, OpeCli.OpeCli_Dsc AS aDsc, OpeCli.OpeCli_Dia AS aDia, OpeCli.OpeCli_Cre AS aCre, OpeCli.OpeCli_Zon AS aZon, OpeCli.OpeCli_NomCom AS aNomCom, OpeCli.OpeCli_Num AS aNum, OpeCli.OpeCli_Mun AS aMun, OpeCli.OpeCli_CC AS aCC, OpeCli.OpeCli_Fam AS aFam, OpeCli.OpeCli_RegFis AS aRegFis, OpeCli.OpeCli_ForPag AS aForPag, OpeCli.OpeCli_MetPag AS aMetPag, OpeCli.OpeCli_CtaPag AS aCtaPag, OpeCli.OpeCli_BcoSat AS aBcoSat, OpeCli.OpeCli_CtaBanSat AS aCtaBanSat, OpeCli.OpeCli_EnvEma AS aEnvEma, OpeCli.OpeCli_Age AS aAge, OpeCli.OpeCli_UsoCfdi AS aUsoCfdi FROM OpeCli LEFT OUTER JOIN OpeCiu ON OpeCli.OpeCli_Ciu = OpeCiu.OpeCiu_Cve ORDER BY aCve"
            End If
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tblCli")

            datCli = dasCli.Tables("tblCli")

            If Not dasCli Is Nothing Then
                davCli = New DataView
                ' Binding the table's DefaultView means that grid sorting and RowFilter act
                ' directly on the loaded table.
                davCli = dasCli.Tables("tblCli").DefaultView
                grdCli.DataSource = davCli
            End If
        Catch ex As Exception
            ' On failure a message is shown and davCli keeps whatever view it had before.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reports existence in bolExisteGpo and reads the description from the second column (index
    ''' 1). If that column can't be read as a string, the description is empty but the group still
    ''' counts as found.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtGpo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                Try
                    darGpo.Read()
                    strGpoDes = darGpo.GetString(1).Trim
                Catch ex As Exception
                    strGpoDes = ""
                End Try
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
    End Sub

    ''' <summary>
    ''' Same lookup as Leer_Gpo but keyed on txtCorp. It overwrites strGpoDes, which its caller
    ''' restores.
    ''' </summary>
    Private Sub Leer_GpoCorp()
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtCorp.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                Try
                    darGpo.Read()
                    strGpoDes = darGpo.GetString(1).Trim
                Catch ex As Exception
                    strGpoDes = ""
                End Try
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
    End Sub

    Private Sub Leer_Sel()
        ' Cleared first, so a failed lookup leaves no stale description in the print caption.
        strSelDes = ""
        bolExisteSel = False
        Try
            cnnBDOpeSel.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSel.Open()
            strSel = "SELECT * FROM OpeSel WHERE OpeSel_Clave = " & PreparaStr(txtSel.Text)
            cmdSel = New SqlCommand(strSel, cnnBDOpeSel)
            dapSel.SelectCommand = New SqlCommand(strSel, cnnBDOpeSel)
            darSel = cmdSel.ExecuteReader
            If darSel.HasRows Then
                Try
                    darSel.Read()
                    strSelDes = darSel.GetString(1).Trim
                Catch ex As Exception
                    strSelDes = ""
                End Try
                bolExisteSel = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdSel.Dispose()
            dapSel.Dispose()
            If darSel IsNot Nothing Then darSel.Close()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads vwIns into dasCdxIns and davCdxIns. Cargar_Imagenes and Ejecuta_Filtro both work on
    ''' these, so this has to run before either of them.
    ''' </summary>
    Private Sub Leer_CdxIns()
        Try
            cnnBDOpeCdxIns.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCdxIns.Open()
            strCdxIns = "SELECT * FROM vwIns "
            dapCdxIns.SelectCommand = New SqlCommand(strCdxIns, cnnBDOpeCdxIns)
            dasCdxIns = New DataSet
            dapCdxIns.Fill(dasCdxIns, "tblCdxIns")

            datCdxIns = dasCdxIns.Tables("tblCdxIns")

            If Not dasCdxIns Is Nothing Then
                davCdxIns = New DataView
                davCdxIns = dasCdxIns.Tables("tblCdxIns").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdxIns.Dispose()
            dasCdxIns.Dispose()
            cnnBDOpeCdxIns.Close()
            cnnBDOpeCdxIns.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' For each row, takes the file name from aImg and stores the file's bytes in aJpg. An error on
    ''' one row is swallowed so the remaining rows still load.
    ''' </summary>
    Private Sub Cargar_Imagenes()
        cnnBDOpeCdx.ConnectionString = modstrcnnBDOpe
        cnnBDOpeCdx.Open()
        ' intI and dr1 are fields; Cargar_Imagen writes into the dr1 set here, so the two methods
        ' must run in this order within each pass of the loop.
        For intI = 0 To davCdxIns.Count - 1
            Try
                dr1 = dasCdxIns.Tables("tblCdxIns").Rows(intI)
                strNomImg = dr1.Item("aImg")
                Cargar_Imagen()
            Catch ex As Exception

            End Try
        Next
        cnnBDOpeCdx.Close()
        cnnBDOpeCdx.Dispose()
    End Sub

    Private Sub Cargar_Imagen()
        Try
            ' When the named file is missing, a default image is loaded instead, so every row
            ' processed gets some bytes.
            If File.Exists("C:\SierraDocs\BitMaps\Insumos\" & strNomImg) Then
                fs = New FileStream("C:\SierraDocs\BitMaps\Insumos\" & strNomImg, FileMode.Open)
            Else
                fs = New FileStream("C:\SierraDocs\Imag\sierra1x.png", FileMode.Open)
            End If
            br = New BinaryReader(fs)
            Dim bytes(fs.Length) As Byte
            ' ReadBytes with the stream length reads the whole file into one array, which is
            ' stored in the row's aJpg column.
            bytes = br.ReadBytes(Convert.ToInt32((fs.Length)))
            dr1.Item("aJpg") = bytes
        Catch ex As Exception
        Finally
            br.Close()
            fs.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a RowFilter for the vwIns view from the name, group and selection boxes only. Unlike
    ''' Ejecuta_Proceso, only quotes are doubled in the name here.
    ''' </summary>
    Private Sub Ejecuta_Filtro()
        strFilNombre = "(aNom LIKE '*" & Replace(txtNombre.Text, "'", "''") & "*')"
        strFilGpo = "(aGpo = " & PreparaStr(txtGpo.Text) & ")"
        strFilSel = "(SUBSTRING(aSel," & Val(txtSel.Text) & ",1) = " & PreparaStr(1) & ")"
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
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
        davCdxIns.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    ''' <summary>
    ''' Refreshes strGpoDes after a group is picked from the dialog. bolExisteGpo is left alone, and
    ''' if no row comes back, strGpoDes keeps its earlier value.
    ''' </summary>
    Private Sub Leer_Grupo()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtGpo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpe)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpe)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        strGpoDes = darGpo.GetString(1).Trim
                    Catch ex As Exception
                        strGpoDes = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Matches on OpeZon_Cve. bolExisteZon becomes True only after a row is actually read, and
    ''' strZonDes is cleared first for the print caption.
    ''' </summary>
    Private Sub Leer_Zon()
        strZonDes = ""
        bolExisteZon = False
        Try
            cnnBDOpeZon.ConnectionString = modstrcnnBDOpe
            cnnBDOpeZon.Open()
            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " & PreparaStr(txtZon.Text)
            cmdZon = New SqlCommand(strZon, cnnBDOpeZon)
            dapZon.SelectCommand = New SqlCommand(strZon, cnnBDOpeZon)
            darZon = cmdZon.ExecuteReader
            If darZon.HasRows Then
                If darZon.Read Then
                    Try
                        strZonDes = darZon.GetString(1).Trim
                    Catch ex As Exception
                        strZonDes = ""
                    End Try
                    bolExisteZon = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If darZon IsNot Nothing Then darZon.Close()
            cnnBDOpeZon.Close()
            cnnBDOpeZon.Dispose()
        End Try
    End Sub

    Private Sub Inicializar_filtros()
        ' Clearing a code box fires its TextChanged, but an empty text never reaches MaxLength, so
        ' no lookup runs.
        txtCorp.Text = ""
        txtGpo.Text = ""
        txtSel.Text = ""
        txtZon.Text = ""
        txtNombre.Text = ""
        chkRepCom.Checked = False
        ' Unchecking fires chkCorp_CheckedChanged, which only refilters when the box is checked,
        ' so nothing runs here.
        chkCorp.Checked = False
    End Sub

    ''' <summary>
    ''' Returns a literal for both SQL text and RowFilter expressions. Blank input gives the
    ''' unquoted word NULL; otherwise quotes are doubled and the trimmed value is wrapped, so " O'B
    ''' " becomes 'O''B'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    Private Sub mnuConZon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConZon.Click
        Dim objfrmConsultarZonas As New frmCxc_ConsultarZonas
        objfrmConsultarZonas.ShowDialog()
        If modClaveZon = "" Then
            txtZon.Focus()
        Else
            ' Setting the text fires txtZon_TextChanged, which validates a full-length key and
            ' refilters, so no Procesa_grid call is needed here.
            txtZon.Text = modClaveZon
            txtGpo.Focus()
        End If
    End Sub

    Private Sub ConsultarGruposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarGruposToolStripMenuItem.Click
        Dim forma As New frmCxc_ConsultaGrupos
        forma.ShowDialog()
        If modClaveGpo = "" Then
            txtCorp.Focus()
        Else
            ' As with zones, txtCorp_TextChanged runs the lookup and the refilter once the key is
            ' full length.
            txtCorp.Text = modClaveGpo
        End If
    End Sub

    Private Sub chkCorp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorp.CheckedChanged
        ' Only checking the box refilters; unchecking it does nothing here. The box mainly selects
        ' report 31 when printing.
        If chkCorp.Checked Then
            Procesa_grid()
        End If
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Clears the filters and reloads from the database, so rows changed elsewhere show up.
        Inicializar_filtros()
        Exhibe_grid()
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            ' If Asigna_campos throws, for example when there is no current row, the error is
            ' swallowed and the form stays open.
            Asigna_campos()
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Report 10 is the normal catalog and 11 the complete one. Report 31 overrides both when
        ' chkCorp is checked, but strMsg keeps the title chosen here, so the logged activity still
        ' reflects chkRepCom.
        If chkRepCom.Checked = False Then
            modRep = 10
            strMsg = "Catálogo de clientes"
        Else
            modRep = 11
            strMsg = "Catálogo completo de clientes"
        End If
        If chkCorp.Checked Then
            modRep = 31
        End If
        modGpo = txtGpo.Text
        ' strGpoDes may come from Leer_Gpo or Leer_Grupo, whichever ran last, and is never the
        ' corporate name, because the txtCorp handler restores it.
        modNomGpo = strGpoDes
        modSel = txtSel.Text
        modNomSel = strSelDes
        modZon = txtZon.Text
        modNomZon = strZonDes
        modFiltro = ""
        ' The caption lists each active filter as "code description" behind a G:, S:, Z: or Corp:
        ' prefix, joined with "  -  ". For example, group 005 and zone 012 give "G:005 <group
        ' name>  -  Z:012 <zone name>".
        If txtGpo.Text <> "" Then
            If modFiltro = "" Then
                modFiltro = "G:" & modGpo & " " & modNomGpo
            Else
                modFiltro = modFiltro & "  -  G:" & modGpo & " " & modNomGpo
            End If
        End If
        If txtSel.Text <> "" Then
            If modFiltro = "" Then
                modFiltro = "S:" & modSel & " " & modNomSel
            Else
                modFiltro = modFiltro & "  -  S:" & modSel & " " & modNomSel
            End If
        End If
        If txtZon.Text <> "" Then
            If modFiltro = "" Then
                modFiltro = "Z:" & modZon & " " & modNomZon
            Else
                modFiltro = modFiltro & "  -  Z:" & modZon & " " & modNomZon
            End If
        End If
        If txtCorp.Text <> "" Then
            If modFiltro = "" Then
                modFiltro = "Corp:" & txtCorp.Text & " " & strNomGpoCorp
            Else
                modFiltro = modFiltro & "  -  Corp:" & txtCorp.Text & " " & strNomGpoCorp
            End If
        End If
        Try
            ' Passes the same filtered view the grid shows, so the report covers exactly the rows
            ' on screen.
            modDataView = davCli
            Dim forma As New frmCxc_ImpReportes
            forma.ShowDialog()
            ' strTipo and strActividad are set just before Registra_seguridad is called, after the
            ' report form closes.
            strTipo = "R"
            strActividad = "Reporte: " & strMsg
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
