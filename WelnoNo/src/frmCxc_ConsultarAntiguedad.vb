' Builds a per-client aging view. Exhibe_grid loads every OpeCli row into davCli with zeroed
' computed columns, and Ejecuta_Proceso narrows the view with a RowFilter made from the name,
' client, group, selection and amount inputs. The Calcular button starts Bw1, which sums vwCdx
' rows for each visible client over the chosen dates. When a client has something overdue, Bw1
' also loads that client's overdue vwDoc documents and spreads them into day buckets. After the
' worker ends, Exhibe_Totales and Calcular_Porcentaje fill in the totals and percentages. Helpers
' pass results through shared fields such as intI, decCar, decAbo and strFilFecha, so their call
' order matters.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports System.data
Imports System.Data.Sql
Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Each use has its own SqlConnection field, so each helper can open and dispose its own
''' connection. Every user sets ConnectionString again before Open, because each use ends with Close
''' and Dispose.
''' </summary>
Public Class frmCxc_ConsultarAntiguedad
    Private claExhibeLogo As New claseExhibeLogo
    '**********
    Private cnnBDCxcSal As New SqlConnection
    '**********
    Private cnnBDOpe As New SqlConnection
    Private cnnBDOpeGpo As New SqlConnection
    Private cnnBDOpeSel As New SqlConnection
    Private cnnBDCxc As New SqlConnection
    '******DOCUMENTAL
    Private cnnBDCxcDoc As New SqlConnection
    ''' <summary>
    ''' Opened and closed by Bw1_DoWork together with the other calculation connections.
    ''' </summary>
    Private cnnBDCxcCdx As New SqlConnection
    Private cnnBDCxcFec As New SqlConnection
    ''' <summary>
    ''' Leer_Cli reads through this connection but never opens or closes it, so each caller opens it
    ''' first and closes it afterwards.
    ''' </summary>
    Private cnnBDOpeCli As New SqlConnection
    Private dapDoc As New SqlDataAdapter
    Private dasDoc As New DataSet
    Private cmdDoc As New SqlCommand
    Private strDoc As String
    ''' <summary>
    ''' Cargar_DocsVencPorCli replaces this for every client. Calcular_DiasVencPorDoc writes aAbo,
    ''' aSal, aSta and aDia into it, and Calcular_SaldosVenc306090 then reads those values.
    ''' </summary>
    Private davDoc As New DataView
    Private datDoc As New DataTable
    ''' <summary>
    ''' A new command is built for every scalar query, always on cnnBDCxcSal.
    ''' </summary>
    Private cmdSum As New SqlCommand
    Private strSum As String
    '******
    Private dapCli As New SqlDataAdapter
    Private cmdCli As New SqlCommand
    Private darCli As SqlDataReader
    Private dasCli As New DataSet
    ''' <summary>
    ''' Main view over tabCli. The grid, the RowFilter, the worker's per-client results, the totals
    ''' and the printed report all use this one object, addressed by position.
    ''' </summary>
    Private davCli As New DataView
    Private datCli As New DataTable
    Private strCli As String
    '******
    Private dapGpo As New SqlDataAdapter
    Private cmdGpo As New SqlCommand
    Private darGpo As SqlDataReader
    Private dasGpo As New DataSet
    Private strGpo As String
    '******
    Private dapSel As New SqlDataAdapter
    Private cmdSel As New SqlCommand
    Private darSel As SqlDataReader
    Private dasSel As New DataSet
    Private strSel As String
    Private cmdFec As New SqlCommand
    Private strFec As String
    Private claRegSeg As New claseRegistraSeguridad
    '******
    Private strFiltro As String
    Private strFilNombre As String
    Private strFilCli As String
    Private strFilSal As String
    Private strClave As String
    Private strNomCli As String
    ''' <summary>
    ''' Holds two different conditions in turn: first the aFec date range for Calcular_CarHab_Fecha,
    ''' then an aVen cutoff for Cargar_DocsVencPorCli.
    ''' </summary>
    Private strFilFecha As String
    Private strMsg As String
    '********************************
    Private strFec1 As String
    Private strFec2 As String
    Private strFilGpo As String
    Private strFilSel As String
    Private strGpoDes As String
    Private strSelDes As String
    Private strFilFecha2 As String
    Private strCveDoc As String
    Private strCveCli As String
    ''' <summary>
    ''' decCar and decAbo are scratch results that every SUM helper overwrites, so callers read them
    ''' before running the next helper.
    ''' </summary>
    Private decCar As Decimal
    Private decAbo As Decimal
    Private decSal As Decimal
    Private decLim As Decimal
    Private decDis As Decimal
    Private decTotIni As Decimal
    Private decTotDeb As Decimal
    Private decTotHab As Decimal
    Private decTotSal As Decimal
    Private decSaldo As Decimal
    Private decPor As Decimal
    Private decIni As Decimal
    ''' <summary>
    ''' Sum of all aDeb for the current client with no date limit. The worker compares it with
    ''' decCar to choose how the overdue amount is formed.
    ''' </summary>
    Private decCar2 As Decimal
    Private decVen As Decimal
    Private decTotVenc As Decimal
    Private decNN As Decimal
    Private dec30 As Decimal
    Private dec60 As Decimal
    Private dec90 As Decimal
    Private dec120 As Decimal
    Private decM120 As Decimal
    Private decM90 As Decimal
    ''' <summary>
    ''' Overall aDeb minus aHab from Calcular_CliSalTotal, used as the denominator of lblPorcTot.
    ''' </summary>
    Private decSalTot As Decimal
    Private decVencTot As Decimal
    Private decPorcTot As Decimal
    Private decTotPorVenc As Decimal
    Private decPorVenc As Decimal
    Private intDias As Integer
    ''' <summary>
    ''' intI is the worker's client index and also the loop index in Exhibe_Totales,
    ''' Calcular_Porcentaje and chkCom's loop. Calcular_SaldosVenc306090 reads it to find the
    ''' current client row, so it must still hold the worker's value when that helper runs.
    ''' </summary>
    Private intI As Integer
    Private intJ As Integer
    Private intK As Integer
    Private intD As Integer
    Private intMax As Integer
    Private intDiasVenc As Integer
    Private bolExisteCli As Boolean
    Private bolExiste As Boolean
    Private bolExisteGpo As Boolean
    Private bolExisteSel As Boolean
    ''' <summary>
    ''' Field initializers run before the constructor body, so any handler that tests this flag
    ''' during InitializeComponent also returns early.
    ''' </summary>
    Private bLoad As Boolean = True
    Private strFecha1 As String
    Private strFecha2 As String
    Private strFilCliente As String
    Private strCveGpo As String
    Private strFilLoc As String
    Private strNomCom As String
    ''' <summary>
    ''' The worker sets this to the end date plus 23:59:59 for Calcular_SaldoVencido.
    ''' Calcular_DiasVencPorDoc then resets it to the bare yyyyMMdd date.
    ''' </summary>
    Private strFechaG As String
    Private strFechaG2 As String
    Private strFec3 As String
    Private strFilTem As String
    '******
    Private datFecha1 As Date
    Private datFecha2 As Date
    Private datFecha3 As Date
    Private datFecVen As Date
    Private datToday As Date
    Private Respuesta As Object
    Private intHor As Integer
    Private intMin As Integer
    Private intSeg As Integer
    Private intMse As Integer
    ''' <summary>
    ''' datFecPreg and datFecUreg hold the earliest movement date and today; Limite_Fechas limits
    ''' both date pickers to that range.
    ''' </summary>
    Private datFecPreg As Date
    Private datFecUreg As Date
    Private datFecUven As Date
    Private datFecVenc As Date
    Private dr1 As System.Data.DataRow
    Private dr2 As System.Data.DataRow

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCxc_ConsultarAntiguedad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveDoc = ""
        ' bLoad stays True while the filters are reset, so handlers that test it skip their work.
        ' Calcular_CliSalTotal must follow Exhibe_grid because it shows davCli.Count.
        ' Procesa_grid then applies the preset filters to the new view.
        bLoad = True
        Inicializar_filtros()
        bLoad = False
        Exhibe_grid()
        Calcular_CliSalTotal()
        Procesa_grid()
        ImprimirToolStripButton.Enabled = False
        CalcularToolStripButton1.Enabled = True
        Tool_tips()
        modStrSort = ""
        txtNombre.Focus()
        ' Turns off the Insertar button when modStaRep is 1; a double-click on a row still runs
        ' Asigna_campos and closes the form.
        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If
        ' Character 30 of modVecCxc presets chkEsp, which later chooses mTipRep when printing.
        If Mid(modVecCxc, 30, 1) = "1" Then
            chkEsp.Checked = True
        Else
            chkEsp.Checked = False
        End If

        ' When character 32 of modVecCxc is "1", the filter handlers skip Procesa_grid and this
        ' button is shown, so filters are applied only when it is clicked.
        If Not Mid(modVecCxc, 32, 1) = "1" Then
            FiltrarToolStripButton1.Visible = False
        Else
            FiltrarToolStripButton1.Visible = True
        End If
        ' ResizeGrid takes no argument, so the grid to size is handed over through mGrd before the
        ' call.
        Dim nResize As New claseResizeForm
        nResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCli
        nResize.ResizeGrid()
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        ' Logo and icon failures are ignored so the form still opens without them.
        Try
            PicLogo.Image = cls_Logo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
        txtNombre.Focus()
    End Sub
    ''' <summary>
    ''' Parses with the current culture and NumberStyles.Any, so thousands separators are accepted.
    ''' Text that does not parse is cleared and flagged, and no filter is applied.
    ''' </summary>
    Private Sub txtImp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImp.LostFocus
        Dim decImp As Decimal
        If Not Len(txtImp.Text) = 0 Then
            If Not Decimal.TryParse(txtImp.Text, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture, decImp) Then
                Microsoft.VisualBasic.Beep()
                ErrorProv.SetError(txtImp, "Importe inválido")
                txtImp.Text = ""
                Exit Sub
            End If
            ErrorProv.SetError(txtImp, "")
            ' Index 0 is the blank operator entry, so the amount is neither formatted nor filtered
            ' on. For example, "1234.5" with an operator chosen becomes "1,234.50".
            If Not cmbSigno.SelectedIndex = 0 Then
                txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
                If Not Mid(modVecCxc, 32, 1) = "1" Then
                    Procesa_grid()
                End If
            End If
        End If
    End Sub
    Private Sub txtImp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            ' Same check and formatting as when the box loses focus.
            txtImp_LostFocus(sender, e)
        End If
    End Sub

    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        ' Enter, Tab and Escape are marked handled so the box does not take them as characters;
        ' KeyDown already reacts to Enter.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        ' Only digits, control keys, the decimal point and the minus sign are accepted. Text such
        ' as a lone "-" still gets through, so the later CDec calls check it is a number first.
        If Char.IsNumber(e.KeyChar) = True Or _
        Char.IsControl(e.KeyChar) = True Or _
        e.KeyChar = "." Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        ' The lookup runs only once the text fills MaxLength. This is normally reached through the
        ' zero padding in txtCli_KeyDown or a key chosen from the client dialog.
        If Len(txtCli.Text) = txtCli.MaxLength Then
            If bLoad = False Then
                strClave = txtCli.Text.Trim()
                ' The connection is opened here because Leer_Cli expects it open, and it is closed
                ' straight after the single lookup.
                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                cnnBDOpeCli.Open()
                Leer_Cli()
                cnnBDOpeCli.Close()
                cnnBDOpeCli.Dispose()
                If bolExisteCli = True Then
                    ErrorProv.SetError(txtCli, "")
                    If Not Mid(modVecCxc, 32, 1) = "1" Then
                        Procesa_grid()
                    End If
                    txtNombre.Focus()
                Else
                    Microsoft.VisualBasic.Beep()
                    ErrorProv.SetError(txtCli, "El cliente no existe")
                    txtCli.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub txtCli_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtCli.KeyDown
        ' Left-pads the key with zeros to five characters, for example "42" becomes "00042". An
        ' empty box keeps focus instead.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Not Len(txtCli.Text) = 0 Then
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            Else
                txtCli.Focus()
            End If
        End If
    End Sub
    Private Sub txtCli_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtCli.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) _
        Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' Only digits and control keys such as Backspace reach the box.
        If Char.IsNumber(e.KeyChar) = True Or _
        Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click
        ' The chosen key comes back through modClaveCli, and an empty value means nothing was
        ' chosen. Assigning txtCli.Text runs txtCli_TextChanged, which looks up the client and
        ' filters.
        Dim frmNew_Consulta_clientes As New frmCxc_ConsultaClientes
        frmNew_Consulta_clientes.ShowDialog()
        If modClaveCli = "" Then
            txtCli.Focus()
            Exit Sub
        Else
            txtCli.Text = modClaveCli
        End If
    End Sub
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad = True Then
            Exit Sub
        End If
        ' Any valid change turns Imprimir off and Calcular on, because the computed columns no
        ' longer match the range. An inverted range only shows the error and leaves the buttons as
        ' they were.
        If dtpFechaIni.Value <= dtpFechaFin.Value Then
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ErrorProv.SetError(dtpFechaIni, "")
        Else
            Microsoft.VisualBasic.Beep()
            ErrorProv.SetError(dtpFechaIni, "Rango de fecha inválido")
        End If
    End Sub
    Private Sub dtpFechaFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = True Then
            Exit Sub
        End If
        ' Same rule as dtpFechaIni_ValueChanged, with the error shown on the end picker.
        If dtpFechaIni.Value <= dtpFechaFin.Value Then
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ErrorProv.SetError(dtpFechaFin, "")
        Else
            Microsoft.VisualBasic.Beep()
            ErrorProv.SetError(dtpFechaFin, "Rango de fecha inválido")
        End If
    End Sub
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If bLoad = True Then
            Exit Sub
        End If
        ' Refilters on each keystroke unless character 32 of modVecCxc defers filtering to the
        ' Filtrar button.
        If Not Mid(modVecCxc, 32, 1) = "1" Then
            Procesa_grid()
        End If
    End Sub
    Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
        If bLoad = True Then
            Exit Sub
        End If
        ' An empty amount adds no balance filter, so changing the operator only matters when an
        ' amount is present.
        If Not Len(txtImp.Text) = 0 Then
            If Not Mid(modVecCxc, 32, 1) = "1" Then
                Procesa_grid()
            End If
        End If
    End Sub
    Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        ' strCveGpo is set first because Leer_Gpo reads it. A found group refilters and moves
        ' focus on to txtSel.
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            strCveGpo = txtGpo.Text
            Leer_Gpo()
            If bolExisteGpo = False Then
                Microsoft.VisualBasic.Beep()
                ErrorProv.SetError(txtGpo, "No existe el grupo")
                txtGpo.Focus()
            Else
                If Not Mid(modVecCxc, 32, 1) = "1" Then
                    Procesa_grid()
                End If
                ErrorProv.SetError(txtGpo, "")
                txtSel.Focus()
            End If
        End If
    End Sub
    Private Sub txtGpo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        ' Left-pads to three characters, for example "7" becomes "007".
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Not Len(txtGpo.Text) = 0 Then
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub
    Private Sub txtGpo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) = True Or _
        Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtSel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSel.TextChanged
        ' Leer_Sel reads txtSel.Text itself. The resulting filter tests one character of aSel: a
        ' key of "005" checks whether the fifth character of aSel is "1".
        If Len(txtSel.Text) = txtSel.MaxLength Then
            Leer_Sel()
            If bolExisteSel = False Then
                Microsoft.VisualBasic.Beep()
                ErrorProv.SetError(txtSel, "No existe la selección")
                txtSel.Focus()
            Else
                If Not Mid(modVecCxc, 32, 1) = "1" Then
                    Procesa_grid()
                End If
                ErrorProv.SetError(txtSel, "")
                txtNombre.Focus()
            End If
        End If
    End Sub
    Private Sub txtSel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSel.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Not Len(txtSel.Text) = 0 Then
                txtSel.Text = StrDup(3 - Len(txtSel.Text), "0") & txtSel.Text
            End If
        End If
    End Sub
    Private Sub txtSel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSel.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) = True Or _
        Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtLoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoc.TextChanged
        ' Uses the same OpeGpo lookup as txtGpo and shows the description in lblNomLoc.
        ' Ejecuta_Proceso ignores txtLoc; it narrows only the vwDoc query in
        ' Cargar_DocsVencPorCli, which is why Calcular is enabled again here.
        If Len(txtLoc.Text) = txtLoc.MaxLength Then
            strCveGpo = txtLoc.Text
            Leer_Gpo()
            If bolExisteGpo Then
                lblNomLoc.Text = strGpoDes
                Cursor.Current = Cursors.WaitCursor
                If Not Mid(modVecCxc, 32, 1) = "1" Then
                    Procesa_grid()
                End If
                Cursor.Current = Cursors.Default
                ImprimirToolStripButton.Enabled = False
                CalcularToolStripButton1.Enabled = True
                txtNombre.Focus()
                ErrorProv.SetError(txtLoc, "")
            Else
                Microsoft.VisualBasic.Beep()
                ErrorProv.SetError(txtLoc, "No existe el grupo")
            End If
        End If
    End Sub
    Private Sub txtLoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) = True Or _
        Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtLoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' A full three-character key just moves on, an empty box keeps focus, and anything
            ' shorter is zero-padded, which fires txtLoc_TextChanged.
            If Len(txtLoc.Text) = 3 Then
                txtNombre.Focus()
                Exit Sub
            ElseIf Len(txtLoc.Text) = 0 Then
                txtLoc.Focus()
            Else
                txtLoc.Text = StrDup(3 - Len(txtLoc.Text), "0") & txtLoc.Text
            End If
        End If
    End Sub
    Private Sub mnuConLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConLoc.Click
        modStaRep = 0
        Dim ConsultaGrupos As New frmCxc_ConsultaGrupos
        ' The chosen key comes back through modClaveGpo; assigning txtLoc.Text runs the lookup in
        ' txtLoc_TextChanged.
        ConsultaGrupos.ShowDialog()
        If modClaveGpo = "" Then
            txtLoc.Focus()
            Exit Sub
        Else
            txtLoc.Text = modClaveGpo
        End If
    End Sub
    Private Sub mnuConSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConSel.Click
        modAc = 0
        Dim ConsultaSel As New frmCxc_ConsultarSelecciones
        ' The chosen key comes back through modClaveSel; assigning txtSel.Text runs the lookup and
        ' filter in txtSel_TextChanged.
        ConsultaSel.ShowDialog()
        If modClaveSel = "" Then
            txtSel.Focus()
            Exit Sub
        Else
            txtSel.Text = modClaveSel
            txtNombre.Focus()
        End If
    End Sub
    Private Sub cmnuGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuGpo.Click
        Dim ConsultaGrupos As New frmCxc_ConsultaGrupos
        ' Same dialog as mnuConLoc_Click, but the key goes to txtGpo, and its TextChanged handler
        ' does the lookup.
        ConsultaGrupos.ShowDialog()
        If modClaveGpo = "" Then
            txtGpo.Focus()
            Exit Sub
        Else
            txtGpo.Text = modClaveGpo
            txtCli.Focus()
        End If
    End Sub
    Private Sub chkCom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCom.CheckedChanged
        If bLoad = False Then
            ' A single connection is opened for the whole loop, and Leer_Cli uses it without
            ' opening it. Only rows visible under the current filter are switched; they are taken
            ' first because a changed name can drop a row from the filtered view. Because the
            ' name filter matches aNom, it then works on whichever name is shown.
            intMax = davCli.Count
            Parametros_ProgressBar()
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            Dim arrCli(davCli.Count - 1) As DataRowView
            davCli.CopyTo(arrCli, 0)
            For intI = 0 To arrCli.Length - 1
                PBar1.PerformStep()
                strClave = CStr(arrCli(intI)("aCli"))
                Leer_Cli()
                If chkCom.Checked = True Then
                    ' Len is used as a condition, so a client with no commercial name keeps
                    ' whatever name it shows now.
                    If Len(strNomCom) Then
                        arrCli(intI)("aNom") = strNomCom
                    End If
                Else
                    ' Unchecking restores the name Leer_Cli read from ordinal 2 of the OpeCli row.
                    arrCli(intI)("aNom") = strNomCli
                End If
            Next
        End If
        PBar1.Visible = False
        cnnBDOpeCli.Close()
        cnnBDOpeCli.Dispose()
    End Sub
    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.Click, _
                            grdCli.CurrentCellChanged
        ' CurrentRowIndex is -1 when the grid has no rows. Otherwise the whole current row is
        ' highlighted on a click or a cell move.
        If grdCli.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        grdCli.Select(grdCli.CurrentRowIndex)
    End Sub
    Private Sub grdCli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick
        If grdCli.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        ' Copies the row's key and name into modClaveCli and modClaveNom before closing, so the
        ' caller can read them.
        Asigna_campos()
        Me.Close()
    End Sub
    Private Sub Bw1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Bw1.DoWork
        Try
        ' The four connections stay open for the whole loop. The Finally closes them even when a
        ' query throws, and that exception then reaches Bw1_RunWorkerCompleted as e.Error.
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()
        cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
        cnnBDCxcDoc.Open()
        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
        cnnBDCxcCdx.Open()
        For intI = 0 To davCli.Count - 1
            ' Cancellation is checked once per client, so the client being processed is always
            ' finished before the loop stops.
            If Bw1.CancellationPending Then
                e.Cancel = True
                Exit For
            Else
                ' intI runs from 0 to Count - 1 and PBar1.Maximum is Count, so the reported value
                ' always fits the bar.
                Bw1.ReportProgress(intI)
                ' modClaveCli is the key every SUM helper filters on, so it is set before any of
                ' them run.
                modClaveCli = CStr(davCli.Item(intI)("aCli"))
                strFec1 = Format(dtpFechaIni.Value.Date, "yyyyMMdd").ToString()
                ' The end date plus one day with a strict "<" keeps every movement from the end
                ' day, whatever its time. For example, an end day D gives aFec >= start AND aFec <
                ' D+1.
                strFec2 = Format(dtpFechaFin.Value.Date.AddDays(1), "yyyyMMdd").ToString()
                strFilFecha = "(aFec >= " & PreparaStr(strFec1) & " AND aFec < " & PreparaStr(strFec2) & ")"
                Calcular_CarHab_Fecha()
                ' Balance for the chosen range: the aDeb sum minus the aHab sum, both from
                ' Calcular_CarHab_Fecha.
                decSal = decCar - decAbo
                davCli.Item(intI)("aSal") = decSal
                strFechaG = Format(dtpFechaFin.Value.Date, "yyyyMMdd 23:59:59").ToString()
                ' Replaces decCar with the aDeb already due, decCar2 with all aDeb, and decAbo
                ' with aHab up to the end of the end day.
                Calcular_SaldoVencido()
                ' If all of the client's aDeb is already due, overdue is the due aDeb minus the
                ' aHab, floored at zero. Otherwise it is the due aDeb alone. For example, due 800
                ' of 800 with aHab 300 gives 500, and due 800 of 1000 gives 800. aPorVenc is the
                ' range balance minus that figure.
                If decCar = decCar2 Then
                    decVen = decCar - decAbo
                    If decVen < 0 Then
                        decVen = 0
                    End If
                    decPorVenc = decSal - decVen
                Else
                    decVen = decCar
                    If decVen < 0 Then
                        decVen = 0
                    End If
                    decPorVenc = decSal - decVen
                End If
                davCli.Item(intI)("aVen") = decVen
                davCli.Item(intI)("aPorVenc") = decPorVenc
                ' Documents are read only when something is overdue. Otherwise a30, a60, a90 and
                ' aM90 keep the values the row already has.
                If decVen > 0 Then
                    strFec1 = Format(dtpFechaFin.Value.Date, "yyyyMMdd").ToString()
                    ' The cutoff is midnight at the start of the end day, so documents due on the
                    ' end day itself are not loaded.
                    strFilFecha = "(aVen < " & PreparaStr(strFec1) & ")"
                    Cargar_DocsVencPorCli()
                    Calcular_DiasVencPorDoc()
                    Calcular_SaldosVenc306090()
                End If
            End If
        Next
        Finally
        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
        cnnBDCxcDoc.Close()
        cnnBDCxcDoc.Dispose()
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
        cnnBDCxcCdx.Close()
        cnnBDCxcCdx.Dispose()
        End Try
    End Sub
    Private Sub Bw1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bw1.ProgressChanged
        PBar1.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' CancelAsync only raises CancellationPending; the worker notices it at the top of its next
    ''' client.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Bw1.CancelAsync()
    End Sub
    Private Sub Bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Bw1.RunWorkerCompleted
        ' Runs on the UI thread and rebinds the grid in all three outcomes. After a cancel or an
        ' error, the rows processed so far keep their new values, and only a complete run enables
        ' Imprimir.
        grdCli.DataSource = davCli
        If e.Cancelled = True Then
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Microsoft.VisualBasic.Beep()
            MessageBox.Show("Proceso Cancelado...", "Status...")
        ElseIf Not (e.Error Is Nothing) Then
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Microsoft.VisualBasic.Beep()
            MessageBox.Show("Ocurrió un error...", "Status...")
        Else
            If davCli.Count > 0 Then
                ' Exhibe_Totales must come first because Calcular_Porcentaje divides by the
                ' decTotSal it sets.
                Exhibe_Totales()
                Calcular_Porcentaje()
            End If
            ImprimirToolStripButton.Enabled = True
            CalcularToolStripButton1.Enabled = False

            ActivarInactivar_Campos(True)
            btnCancelar.Visible = False
            PBar1.Visible = False
            Microsoft.VisualBasic.Beep()
        End If
        PBar1.Value = 0
    End Sub
    Private Sub Calcular_CarHab_Fecha()
        ' Sums aDeb and then aHab for modClaveCli within strFilFecha on cnnBDCxcSal, which must
        ' already be open. A NULL sum (no rows) or any query error gives 0.
        strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCli = " & _
        PreparaStr(modClaveCli) & _
        " AND " & _
        strFilFecha
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decCar = 0
            Else
                decCar = CDec(Respuesta)
            End If
        Catch exc As Exception
            decCar = 0
        End Try
        strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCli = " & _
        PreparaStr(modClaveCli) & _
        " AND " & _
        strFilFecha
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decAbo = 0
            Else
                decAbo = CDec(Respuesta)
            End If
        Catch exc As Exception
            decAbo = 0
        End Try
    End Sub
    Private Sub Calcular_SaldoVencido()
        ' Runs three sums for modClaveCli: aDeb whose aVen is before strFechaG, all aDeb, and aHab
        ' whose aFec is on or before strFechaG. A NULL or an error gives 0 each time.
        strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCli = " & _
        PreparaStr(modClaveCli) & _
        " AND aVen < " & PreparaStr(strFechaG)
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decCar = 0
            Else
                decCar = CDec(Respuesta)
            End If
        Catch exc As Exception
            decCar = 0
        End Try
        strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCli = " & _
        PreparaStr(modClaveCli)
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decCar2 = 0
            Else
                decCar2 = CDec(Respuesta)
            End If
        Catch exc As Exception
            decCar2 = 0
        End Try
        strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCli = " & _
        PreparaStr(modClaveCli) & _
        " AND aFec <= " & PreparaStr(strFechaG)
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decAbo = 0
            Else
                decAbo = CDec(Respuesta)
            End If
        Catch exc As Exception
            decAbo = 0
        End Try
    End Sub
    Private Sub Calcular_SaldosVenc306090()
        ' Only documents with a positive aSal count. aDia up to 30 goes to a30, 31 to 60 to a60
        ' and 61 to 90 to a90; dec120 collects the rest but is not written to the row.
        dec30 = 0
        dec60 = 0
        dec90 = 0
        dec120 = 0
        For intK = 0 To davDoc.Count - 1
            ' Rows are read by position in davDoc. This runs on the worker thread, so the hidden
            ' grid's cursor is not moved (Mono refuses it without the grid's window).
            decSal = CDec(davDoc.Item(intK)("aSal"))
            intDias = CInt(davDoc.Item(intK)("aDia"))
            If decSal > 0 Then
                Select Case intDias
                    Case Is < 31
                        dec30 = dec30 + decSal
                    Case Is < 61
                        dec60 = dec60 + decSal
                    Case Is < 91
                        dec90 = dec90 + decSal
                    Case Else
                        dec120 = dec120 + decSal
                End Select
            End If
        Next
        ' The rows are addressed by intI, the worker's current client index.
        davCli.Item(intI)("a30") = dec30
        davCli.Item(intI)("a60") = dec60
        davCli.Item(intI)("a90") = dec90
        ' aM90 is decVen minus the three buckets, so it also takes up any gap between the
        ' client-level overdue figure and the document sums. For example, decVen 1000 with buckets
        ' 200, 300 and 100 gives 400.
        davCli.Item(intI)("aM90") = decVen - dec30 - dec60 - dec90
    End Sub
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)
        ' Called with False before the worker starts and with True when it ends, so the grid and
        ' every filter group change state together.
        grdCli.Enabled = bolValor
        fraDiasRot.Enabled = bolValor
        fraFec.Enabled = bolValor
        GroupBox2.Enabled = bolValor
        GroupBox3.Enabled = bolValor
        GroupBox5.Enabled = bolValor
        GroupBox6.Enabled = bolValor
        GroupBox7.Enabled = bolValor
    End Sub
    Private Sub Cargar_DocsVencPorCli()
        Try
            ' A location key adds an aGpo condition, and both the client and the location go in as
            ' parameters. CLng turns a key such as "00042" into 42 before it is bound.
            If Not txtLoc.Text = "" Then
                strFilLoc = "(aGpo = @aGpo)"
                strDoc = "SELECT * FROM vwDoc WHERE " & strFilFecha & " AND " & strFilLoc & " AND aCli = @aCli"
            Else
                strDoc = "SELECT * FROM vwDoc WHERE " & strFilFecha & " AND aCli = @aCli"
            End If
            dapDoc.SelectCommand = New SqlCommand(strDoc, cnnBDCxcDoc)
            dapDoc.SelectCommand.Parameters.AddWithValue("@aCli", CLng(modClaveCli))
            If Not txtLoc.Text = "" Then
                dapDoc.SelectCommand.Parameters.AddWithValue("@aGpo", txtLoc.Text.Trim())
            End If
            dasDoc = New DataSet
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            If dasDoc Is Nothing Then

            Else
                davDoc = New DataView
                davDoc = dasDoc.Tables("tabDoc").DefaultView
                ' Binds the documents to grdDoc as well as keeping them in davDoc for the two
                ' helpers that follow.
                grdDoc.DataSource = davDoc
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            dasDoc.Dispose()
        End Try
    End Sub
    Private Sub Calcular_DiasVencPorDoc()
        ' Plain date with no time, so the aHab sum below stops at midnight at the start of the end
        ' day.
        strFechaG = Format(dtpFechaFin.Value.Date, "yyyyMMdd").ToString()
        For intJ = 0 To davDoc.Count - 1
            Try
                strClave = CStr(davDoc.Item(intJ)("aCve"))
                decCar = CDec(davDoc.Item(intJ)("aImp"))
                datFecVen = CDate(davDoc.Item(intJ)("aVen"))
                ' Each document's amount is aImp minus the aHab of vwCdx rows with the same aCve
                ' whose aVen is before the cutoff, floored at zero.
                strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCve = " & _
                PreparaStr(strClave) & _
                " AND aVen < " & PreparaStr(strFechaG)
                cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
                Try
                    Dim Respuesta As Object = cmdSum.ExecuteScalar()
                    If IsDBNull(Respuesta) Then
                        decAbo = 0
                    Else
                        decAbo = CDec(Respuesta)
                    End If
                Catch exc As Exception
                    decAbo = 0
                End Try
                decSal = decCar - decAbo
                If decSal < 0 Then
                    decSal = 0
                End If
            Catch ex As Exception
            End Try
            davDoc.Item(intJ)("aAbo") = decAbo
            davDoc.Item(intJ)("aSal") = decSal
            ' A document with a positive amount whose aVen is before the end day gets aSta 1 and
            ' its age in days. For example, aImp 500, aHab 200 and aVen ten days earlier give aSal
            ' 300 and aDia 10. Any other document gets aSta 0 and aDia 0.
            If decSal > 0 Then
                If datFecVen < dtpFechaFin.Value.Date Then
                    intDias = DateDiff(DateInterval.Day, datFecVen, dtpFechaFin.Value.Date)
                    davDoc.Item(intJ)("aSta") = 1
                    davDoc.Item(intJ)("aDia") = intDias
                Else
                    davDoc.Item(intJ)("aSta") = 0
                    davDoc.Item(intJ)("aDia") = 0
                End If
            Else
                davDoc.Item(intJ)("aSta") = 0
                davDoc.Item(intJ)("aDia") = 0
            End If
        Next
    End Sub
    Private Sub Calcular_Porcentaje()
        ' Skipped when the visible total is not positive, which avoids dividing by zero. Otherwise
        ' each row gets aSal / decTotSal * 100, for example 250 of 1000 gives 25, and rows with no
        ' positive aSal get 0.
        If decTotSal > 0 Then
            If davCli.Count > 0 Then
                For intI = 0 To davCli.Count - 1
                    ' Moving the grid cursor ties this loop to the UI thread, which is why it runs
                    ' only after the worker has finished.
                    grdCli.CurrentRowIndex = intI
                    Try
                        decSal = CDec(davCli.Item(grdCli.CurrentRowIndex)("aSal"))
                    Catch ex As Exception
                        decSal = 0
                    End Try
                    If decSal > 0 Then
                        decPor = (decSal / decTotSal) * 100
                    Else
                        decPor = 0
                    End If
                    davCli.Item(grdCli.CurrentRowIndex)("aPor") = decPor
                    grdCli.UnSelect(grdCli.CurrentRowIndex)
                Next
            End If
        End If
    End Sub
    Private Sub Calcular_CliSalTotal()
        ' Opens and disposes its own use of cnnBDCxcSal; the worker opens it again later.
        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        strSum = "SELECT SUM(aDeb) FROM vwCdx "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decCar = 0
            Else
                decCar = CDec(Respuesta)
            End If
        Catch exc As Exception
            decCar = 0
        End Try
        strSum = "SELECT SUM(aHab) FROM vwCdx "
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decAbo = 0
            Else
                decAbo = CDec(Respuesta)
            End If
        Catch exc As Exception
            decAbo = 0
        End Try
        ' Overall aDeb minus aHab across every vwCdx row, with no client or date filter.
        decSalTot = decCar - decAbo
        strSum = "SELECT COUNT(aDoc) FROM vwDoc"
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decCar = 0
            Else
                decCar = CDec(Respuesta)
            End If
        Catch exc As Exception
            decCar = 0
        End Try
        ' The vwDoc and vwCdx row counts go into decCar only for display, so decCar no longer
        ' holds a sum afterwards.
        lblDoc.Text = decCar.ToString
        strSum = "SELECT COUNT(aCve) FROM vwCdx"
        cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim Respuesta As Object = cmdSum.ExecuteScalar()
            If IsDBNull(Respuesta) Then
                decCar = 0
            Else
                decCar = CDec(Respuesta)
            End If
        Catch exc As Exception
            decCar = 0
        End Try
        lblMov.Text = decCar.ToString
        lblCliTot.Text = davCli.Count.ToString
        lblSalTot.Text = Format(decSalTot, "#,##0.00")
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
    End Sub
    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            ' The LEFT JOIN keeps clients that have no matching OpeCiu row. Every computed column
            ' starts as a literal zero, so later reads and writes never meet DBNull, and rows come
            ' back ordered by aCli.
            strCli = "SELECT OpeCli_Cve AS aCli, OpeCli_Rfc AS aRfc, " & _
            "OpeCli_Nom AS aNom, OpeCli_Dom AS aDom, " & _
            "OpeCli_Col AS aCol, OpeCli_Ciu AS aCiu, " & _
            "OpeCiu_Ciu AS aNci, OpeCli_Cp AS aCp, " & _
            "OpeCli_Tel AS aTel, OpeCli_Fax AS aFax, OpeCli_Ema AS aEma, " & _
            "OpeCli_Fol AS aFol, OpeCli_Cur AS aCur, OpeCli_Gpo AS aGpo, OpeCli_Sel AS aSel, " & _
            "OpeCli_Tte AS aTte, OpeCli_Top AS aTop, OpeCli_Cta AS aCta, OpeCli_CtaNom AS aCtaNom, " & _
            "OpeCli_Ct2 AS aCt2, OpeCli_Ct2Nom AS aCt2Nom, " & _
            "OpeCli_Dia AS aDia, OpeCli_Cre AS aCre, " & _
            "0.00 AS aIni, 0.00 AS aCar, " & _
            "0.00 AS aAbo, 0.00 AS aSal, " & _
            "0 AS aNca, 0 AS Nabo, " & _
            "0.00 AS aPor, " & _
            "0.00 AS aVen, " & _
            "0.00 AS a30, " & _
            "0.00 AS a60, " & _
            "0.00 AS a90, " & _
            "0.00 AS aM90, OpeCli_NomCom AS aNomCom, 0.00 AS aVenDia, 0.00 AS aPorVenc FROM OpeCli " & _
            "LEFT OUTER JOIN OpeCiu " & _
            "ON OpeCli_Ciu = OpeCiu_Cve " & _
            "ORDER BY aCli"
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")
            If dasCli Is Nothing Then
                Exit Try
            Else
                davCli = New DataView
                ' The new view starts with no RowFilter, so Procesa_grid has to run again before
                ' the filters take effect.
                davCli = dasCli.Tables("tabCli").DefaultView
                grdCli.DataSource = davCli
            End If
        Catch exc As Exception
            System.Windows.Forms.MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        lblDocs.Text = Format(davCli.Count, "##0")
    End Sub
    ''' <summary>
    ''' Reads the OpeCli row for strClave through cnnBDOpeCli, which the caller has opened. SELECT *
    ''' means ordinals 2 and 25 follow the table's column order, and a NULL or non-text value gives
    ''' an empty name. It also resets intDias to 0.
    ''' </summary>
    Private Sub Leer_Cli()
        'Lee la tabla OpeCli para obtener el nombre del cliente.
        Try
            bolExisteCli = False
            intDias = 0
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(strClave)
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows = True Then
                If darCli.Read() Then
                    Try
                        strNomCli = darCli.GetString(2).Trim()
                    Catch ex As Exception
                        strNomCli = ""
                    End Try
                    Try
                        strNomCom = darCli.GetString(25).Trim()
                    Catch ex As Exception
                        strNomCom = ""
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
    Private Sub Leer_Gpo()
        ' Opens its own connection and looks up strCveGpo. txtGpo and txtLoc both use it, so
        ' strGpoDes holds the description of whichever key was looked up last.
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(strCveGpo)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows = True Then
                If darGpo.Read() Then
                    Try
                        strGpoDes = darGpo.GetString(1).Trim()
                    Catch ex As Exception
                        strGpoDes = ""
                    End Try
                    bolExisteGpo = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub
    Private Sub Leer_Sel()
        ' Reads txtSel.Text directly and keeps ordinal 1 as strSelDes for the print caption.
        bolExisteSel = False
        Try
            cnnBDOpeSel.ConnectionString = modstrcnnBDOpe
            cnnBDOpeSel.Open()
            strSel = "SELECT * FROM OpeSel WHERE OpeSel_Clave = " & PreparaStr(txtSel.Text)
            cmdSel = New SqlCommand(strSel, cnnBDOpeSel)
            dapSel.SelectCommand = New SqlCommand(strSel, cnnBDOpeSel)
            darSel = cmdSel.ExecuteReader()
            If darSel.HasRows = True Then
                darSel.Read()
                Try
                    strSelDes = darSel.GetString(1).Trim()
                Catch ex As Exception
                    strSelDes = ""
                End Try
                bolExisteSel = True
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdSel.Dispose()
            dapSel.Dispose()
            If darSel IsNot Nothing Then darSel.Close()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()
        End Try
    End Sub
    Private Sub Procesa_grid()
        ' Filters, rebinds and recounts, so the totals cover only the rows the filter leaves
        ' visible.
        Ejecuta_Proceso()
        grdCli.DataSource = davCli
        Exhibe_Totales()
    End Sub
    Private Sub Ejecuta_Proceso()
        ' The DataView filter syntax uses * as the wildcard, so the name matches anywhere in aNom.
        ' *, %, [ and ] typed by the user are bracketed so they match literally.
        strFilNombre = "(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')"
        ' Each part is built here, but only the non-empty inputs are joined with AND. For example,
        ' name "ab" with client "00042" gives "(aNom LIKE '*ab*') AND (aCli = '00042')".
        strFilCli = "(aCli = " & PreparaStr(txtCli.Text.Trim) & ")"
        strFilGpo = "(aGpo = " & PreparaStr(txtGpo.Text) & ")"
        ' Val reads the selection key as a position inside aSel.
        strFilSel = "(SUBSTRING(aSel," & Val(txtSel.Text) & ",1) = " & PreparaStr(1) & ")"
        strFilSal = ""
        If Not cmbSigno.SelectedIndex = 0 _
        And Not Len(txtImp.Text) = 0 AndAlso IsNumeric(txtImp.Text) Then
            ' The comparison operator is the literal combo text. Index 0 is the blank entry, which
            ' is why it disables the balance filter. Text that is not a number adds no filter.
            strFilSal = "(aSal " & cmbSigno.Text & PreparaStr(CDec(txtImp.Text)) & ")"
        End If
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If
        ' Val is used as a condition, so "00000" or an empty box adds no client filter.
        If Val(txtCli.Text.Trim()) Then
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
        ' Published as modStrFiltro as well.
        davCli.RowFilter = strFiltro
        modStrFiltro = strFiltro
        If Not Len(txtImp.Text) = 0 AndAlso IsNumeric(txtImp.Text) Then
            txtImp.Text = Format(CDec(txtImp.Text), "#,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' Adds up the computed columns of the visible rows only. decPorcTot is their aSal total over
    ''' decSalTot, for example 2,500 of 10,000 gives 25.0, and lblPorVenc shows the total minus the
    ''' overdue part.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotSal = 0
        decTotVenc = 0
        dec30 = 0
        dec60 = 0
        dec90 = 0
        decM90 = 0
        If davCli.Count > 0 Then
            For intI = 0 To davCli.Count - 1
                ' Moves the grid cursor, so this must run on the UI thread.
                grdCli.CurrentRowIndex = intI
                decTotSal = decTotSal + CDec(davCli.Item(grdCli.CurrentRowIndex)("aSal"))
                decTotVenc = decTotVenc + CDec(davCli.Item(grdCli.CurrentRowIndex)("aVen"))
                dec30 = dec30 + CDec(davCli.Item(grdCli.CurrentRowIndex)("a30"))
                dec60 = dec60 + CDec(davCli.Item(grdCli.CurrentRowIndex)("a60"))
                dec90 = dec90 + CDec(davCli.Item(grdCli.CurrentRowIndex)("a90"))
                decM90 = decM90 + CDec(davCli.Item(grdCli.CurrentRowIndex)("aM90"))
                grdCli.UnSelect(grdCli.CurrentRowIndex)
            Next
        End If
            If decTotSal > 0 Then
                decPorcTot = (decTotSal / decSalTot) * 100
            Else
                decPorcTot = 0
            End If
            decTotPorVenc = decTotSal - decTotVenc
            lblDocs.Text = Format(davCli.Count, "##0")
            lblSal.Text = Format(decTotSal, "#,##0.00")
            lblPorcTot.Text = Format(decPorcTot, "##0.0")
            lblPorVenc.Text = Format(decTotPorVenc, "#,##0.00")
            lblVenc.Text = Format(decTotVenc, "#,##0.00")
            lbl30.Text = Format(dec30, "#,##0.00")
            lbl60.Text = Format(dec60, "#,##0.00")
            lbl90.Text = Format(dec90, "#,##0.00")
            lblm90.Text = Format(decM90, "#,##0.00")

    End Sub
    Private Sub Inicializar_filtros()
        lblSal.Text = ""
        lblPorcTot.Text = ""
        lblPorVenc.Text = ""
        lblVenc.Text = ""
        lbl30.Text = ""
        lbl60.Text = ""
        lbl90.Text = ""
        lblm90.Text = ""
        txtNombre.Text = ""
        txtCli.Text = ""
        txtLoc.Text = ""
        lblNomLoc.Text = ""
        ' The preset values come from modstrGpo, modstrSel, modintSigno and moddecImp. txtGpo and
        ' txtSel's handlers do not test bLoad, so a full-length preset key is looked up here,
        ' which fills strGpoDes and strSelDes.
        txtGpo.Text = modstrGpo
        txtSel.Text = modstrSel
        cmbSigno.SelectedIndex = modintSigno
        txtImp.Text = moddecImp
        chkCom.Checked = False
        Limite_Fechas()
    End Sub

    Private Sub Limite_Fechas()
        ' The start picker gets the earliest CxcCdx_Fec, falling back to today, and the end picker
        ' gets today. Both are then limited to that same range. The outer Catch swallows any
        ' failure so the form still opens.
        Try
            cnnBDCxcFec.ConnectionString = modstrcnnBDCxc
            cnnBDCxcFec.Open()
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                datFecPreg = CDate(cmdFec.ExecuteScalar())
                dtpFechaIni.Value = datFecPreg
                datFecha1 = dtpFechaIni.Value
            Catch ex As Exception
                dtpFechaIni.Value = Today.Date()
                datFecha1 = dtpFechaIni.Value
            End Try
            strFec = "SELECT MAX(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                datFecUreg = Today.Date
                dtpFechaFin.Value = datFecUreg
                datFecha2 = dtpFechaFin.Value
            Catch ex As Exception
                dtpFechaFin.Value = Today.Date
                datFecha2 = dtpFechaFin.Value
            End Try
            strFec = "SELECT MAX(CxcCdx_Ven) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                datFecUven = CDate(cmdFec.ExecuteScalar())
            Catch ex As Exception
                datFecUven = Today.Date
            End Try
            dtpFechaIni.MinDate = datFecPreg
            dtpFechaIni.MaxDate = datFecUreg
            dtpFechaFin.MinDate = datFecPreg
            dtpFechaFin.MaxDate = datFecUreg

        Catch ex As Exception
        Finally
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try
    End Sub
    Private Sub Inactivar_campos()
        grdCli.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub
    Private Sub Asigna_campos()
        ' Indexes davCli by the grid's current row. aNom holds whichever name chkCom last wrote.
        modClaveCli = davCli.Item(grdCli.CurrentRowIndex)("aCli").ToString.Trim()
        modClaveNom = davCli.Item(grdCli.CurrentRowIndex)("aNom").ToString.Trim()
    End Sub
    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" & Chr(13) & _
        "Click en columna para ordenar")
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' A blank value becomes unquoted NULL. Otherwise quotes are doubled and the trimmed text
        ' is wrapped in quotes, for example "a'b " becomes "'a''b'".
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        End If
        strValor = Replace(strValor, "'", "''")
        PreparaStr = "'" & strValor.Trim & "'"
    End Function
    Private Sub Parametros_ProgressBar()
        ' The caller sets intMax first. The bar then runs from 0 to intMax in steps of 1.
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Reloads every client, so the computed columns return to zero and Imprimir stays off
        ' until the next calculation.
        bLoad = True
        Inicializar_filtros()
        ImprimirToolStripButton.Enabled = False
        CalcularToolStripButton1.Enabled = True
        bLoad = False
        Exhibe_grid()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        ' Any error, such as having no current row, is ignored, and the form stays open.
        Try
            Asigna_campos()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim bolRespuesta As Boolean = True
        Cursor.Current = Cursors.WaitCursor
        Dim ImprimiReportes As frmCxc_ImpReportes
        Try
            modFiltros = ""
            ' Builds the caption text in modFiltros from the date range and each active filter.
            modFiltros = modFiltros & "Del " & dtpFechaIni.Value.ToShortDateString() & " al " & dtpFechaFin.Value.ToShortDateString()
            If Not cmbSigno.SelectedIndex = 0 _
            And Not Len(txtImp.Text) = 0 AndAlso IsNumeric(txtImp.Text) Then
                modFiltros = modFiltros & ",  Saldo " & cmbSigno.Text & " " & Format(CDec(txtImp.Text), "#,##0.00")
            End If
            If Not txtGpo.Text = "" Then
                modFiltros = modFiltros & ",  G:" & txtGpo.Text & " " & strGpoDes.Trim()
            End If
            If Not txtSel.Text = "" Then
                modFiltros = modFiltros & ",  S:" & txtSel.Text & " " & strSelDes.Trim()
            End If
            If Not txtLoc.Text = "" Then
                modFiltros = modFiltros & ",  L:" & txtLoc.Text & " " & lblNomLoc.Text.Trim()
            End If
            ' The client name is read fresh here, with the connection opened around Leer_Cli
            ' because Leer_Cli expects it open.
            If Not txtCli.Text = "" Then
                strClave = txtCli.Text.Trim()
                cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
                cnnBDOpeCli.Open()
                Leer_Cli()
                cnnBDOpeCli.Close()
                cnnBDOpeCli.Dispose()
                If bolExisteCli = True Then
                    modFiltros = modFiltros & ",  " & txtCli.Text & " " & strNomCli.Trim()
                End If
            End If
            If chkCom.Checked = True Then
                modNomCli = "Nombre comercial del cliente"
            Else
                modNomCli = "Nombre fiscal del cliente"
            End If
            mPorcTot = decPorcTot
            mPorcTot = 100
            'Detalle Saldos
            Select Case chkEsp.Checked
                Case False
                    mTipRep = 0     'sin detalle
                Case True
                    mTipRep = 1
            End Select
            modRep = 24
            ' The report receives davCli itself, with its current RowFilter and computed columns.
            modDataView = davCli
            ImprimiReportes = New frmCxc_ImpReportes
            ImprimiReportes.ShowDialog()
            strTipo = "R"
            strActividad = "Reporte: Saldos."
            Registra_seguridad()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub CalcularToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalcularToolStripButton1.Click
        intMax = davCli.Count
        Parametros_ProgressBar()
        CalcularToolStripButton1.Enabled = False
        ' The filter controls are disabled so RowFilter cannot change davCli.Count while the
        ' worker indexes it by position. The grid lets go of davCli until the worker ends, so the
        ' rows it writes do not reach the grid from the worker thread.
        ActivarInactivar_Campos(False)
        grdCli.DataSource = Nothing
        btnCancelar.Visible = True
        ' intMax is the visible row count, so the indexes the worker reports fit the progress bar.
        Bw1.WorkerReportsProgress = True
        Bw1.WorkerSupportsCancellation = True
        Bw1.RunWorkerAsync()
    End Sub
    Private Sub FiltrarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrarToolStripButton1.Click
        Cursor.Current = Cursors.WaitCursor
        ' The manual path used when character 32 of modVecCxc turns off automatic filtering.
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub
End Class
End Namespace
