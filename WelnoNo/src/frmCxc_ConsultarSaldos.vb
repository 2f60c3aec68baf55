Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Reportes > Saldo de clientes. Saldo por cliente (saldo inicial, cargos, abonos y saldo final)
''' de vwCdx en el rango de fechas, sobre los clientes de OpeCli, con los filtros de cliente, grupo
''' y nombre. Imprime cyrSaldos (modRep 21) con la vista filtrada.
''' </summary>
Public Class frmCxc_ConsultarSaldos
    ''' <summary>
    ''' Each method that uses this connection sets its connection string, opens it, and closes and
    ''' disposes it in its own Finally. No method expects it to be open on entry. Exhibe_grid and
    ''' Leer_Gpo use it.
    ''' </summary>
    Private cnnBDOpe As New SqlConnection
    ''' <summary>
    ''' Limite_Fechas and Calcular_Saldos use this connection to the receivables database, following
    ''' the same open, close and dispose pattern.
    ''' </summary>
    Private cnnBDCxc As New SqlConnection
    Private dapCli As New SqlDataAdapter
    Private dasCli As New DataSet
    ''' <summary>
    ''' Holds every OpeCli customer plus the five Decimal columns that Exhibe_grid adds.
    ''' Calcular_Saldos fills those columns in place, row by row.
    ''' </summary>
    Private datCli As New DataTable
    ''' <summary>
    ''' The table's default view. Ejecuta_Proceso filters it, the grid shows it, Exhibe_Totales sums
    ''' it, and it is handed to the report as modDataView.
    ''' </summary>
    Private davCli As New DataView
    Private strCli As String
    Private cmdSal As New SqlCommand
    Private darSal As SqlDataReader
    Private strSal As String
    Private cmdGpo As New SqlCommand
    Private darGpo As SqlDataReader
    Private strGpo As String
    Private cmdFec As New SqlCommand
    Private strFec As String
    ''' <summary>
    ''' Maps each trimmed customer key to its row in datCli. Calcular_Saldos places query results
    ''' through it, and Leer_Cli checks existence without a database trip. A repeated key keeps the
    ''' last row seen.
    ''' </summary>
    Private vecCli As New Dictionary(Of String, DataRow)
    '******
    Private strFiltro As String
    Private strGpoDes As String = ""
    Private strNomCli As String = ""
    Private bolExisteCli As Boolean
    Private bolExisteGpo As Boolean
    ''' <summary>
    ''' While True, the TextChanged, CheckedChanged and ValueChanged handlers return at once. The
    ''' form can then set its fields without refiltering or disabling Print midway.
    ''' </summary>
    Private bLoad As Boolean = True
    Private decTotIni As Decimal
    Private decTotCar As Decimal
    Private decTotAbo As Decimal
    Private decTotSal As Decimal
    ''' <summary>
    ''' Sum of aSal over every customer, ignoring the filter. It is set only by Calcular_Saldos and
    ''' is the denominator of decPorcTot.
    ''' </summary>
    Private decSalTot As Decimal
    Private decPorcTot As Decimal
    Private datFecPreg As Date

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The order matters. Limite_Fechas sets the pickers that Calcular_Saldos reads, and
    ''' Exhibe_grid builds the vecCli that Leer_Cli needs. bLoad stays True until the balances
    ''' exist, so assigning txtGpo and txtCli here runs no handler.
    ''' </summary>
    Private Sub frmCxc_ConsultarSaldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        bLoad = True
        Limite_Fechas()
        ' Los filtros de grupo y cliente que deja el menú (modClaveGpo, modClaveCli).
        txtGpo.Text = ""
        txtCli.Text = ""
        Exhibe_grid()
        If Not modClaveGpo Is Nothing AndAlso modClaveGpo.Trim <> "" Then
            txtGpo.Text = modClaveGpo.Trim
            Leer_Gpo()
        End If
        ' Only a non-zero numeric key is applied. It is left-padded to five characters, so "42"
        ' becomes "00042", to match the grid keys.
        If Val(modClaveCli) > 0 Then
            txtCli.Text = StrDup(5 - Len(modClaveCli.Trim), "0") & modClaveCli.Trim
            Leer_Cli()
        End If
        Calcular_Saldos()
        bLoad = False
        ' Runs after bLoad is cleared. The group and customer confirmed above are the first
        ' filters applied to the view.
        Procesa_grid()
        ImprimirToolStripButton.Enabled = True
        CalcularToolStripButton1.Enabled = False
        ToolTip1.SetToolTip(grdCli, "Click en columna para ordenar")
        ToolTip1.SetToolTip(txtCli, "Click derecho para consultar clientes")
        ToolTip1.SetToolTip(txtGpo, "Click derecho para consultar grupos")
        Dim nResize As New claseResizeForm
        nResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCli
        nResize.ResizeGrid()
        CenterToScreen()
        Dim cls_Logo As New claseLogoSierra
        cls_Logo.clase_ExhibeLogo()
        ' If the logo class cannot supply an icon, the form keeps its current icon.
        Try
            Icon = cls_Logo.clase_icon
        Catch ex As Exception
        End Try
        Cursor.Current = Cursors.Default
        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' El rango empieza en el primer movimiento y termina hoy.
    ''' </summary>
    Private Sub Limite_Fechas()
        ' Always leaves a valid range ending today. When the database cannot be reached, both
        ' pickers are set to today.
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxc)
            ' With no rows, MIN returns DBNull, so CDate throws and the start falls back to today.
            Try
                datFecPreg = CDate(cmdFec.ExecuteScalar()).Date
            Catch ex As Exception
                datFecPreg = Today.Date
            End Try
            ' Clamps a future first movement so the start never passes the end date.
            If datFecPreg > Today.Date Then
                datFecPreg = Today.Date
            End If
            dtpFechaIni.Value = datFecPreg
            dtpFechaFin.Value = Today.Date
        Catch ex As Exception
            dtpFechaIni.Value = Today.Date
            dtpFechaFin.Value = Today.Date
        Finally
            ' cmdFec is created with the form, so this dispose runs even when Open fails before
            ' the command is rebuilt.
            cmdFec.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads customers once per form. The added columns stay DBNull until Calcular_Saldos writes
    ''' zeros into every row. On failure the grid stays unbound and vecCli stays empty.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strCli = "SELECT RTRIM(OpeCli_Cve) AS aCli, RTRIM(OpeCli_Nom) AS aNom, " & _
            "RTRIM(OpeCli_NomCom) AS aNomCom, RTRIM(OpeCli_Gpo) AS aGpo FROM OpeCli ORDER BY OpeCli_Cve"
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")
            ' Las columnas calculadas se agregan aquí como Decimal; Calcular_Saldos las llena.
            datCli.Columns.Add("aIni", GetType(Decimal))
            datCli.Columns.Add("aCar", GetType(Decimal))
            datCli.Columns.Add("aAbo", GetType(Decimal))
            datCli.Columns.Add("aSal", GetType(Decimal))
            datCli.Columns.Add("aPor", GetType(Decimal))
            ' The key is trimmed again so it matches the trimmed keys that Calcular_Saldos and
            ' Leer_Cli look up.
            vecCli.Clear()
            For Each drCli As DataRow In datCli.Rows
                vecCli(drCli("aCli").ToString.Trim) = drCli
            Next
            davCli = datCli.DefaultView
            grdCli.DataSource = davCli
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saldo inicial = cargos - abonos antes de la fecha inicial; cargos y abonos del rango; saldo
    ''' final = inicial + cargos - abonos. Los movimientos del día final cuentan completos.
    ''' </summary>
    Private Sub Calcular_Saldos()
        ' Zeros every row first, so customers with no movements show 0 rather than DBNull and
        ' values from an earlier range are cleared. For example, with a range of Jan 10 to Jan 20:
        ' a charge of 100 on Jan 5 goes to aIni, a charge of 50 on Jan 20 at 15:00 goes to aCar,
        ' and a payment of 30 on Jan 15 goes to aAbo. That gives aSal = 100 + 50 - 30 = 120. A
        ' movement on Jan 21 is excluded.
        Dim strCve As String
        Dim drCli As DataRow
        For Each drCli In datCli.Rows
            drCli("aIni") = 0D
            drCli("aCar") = 0D
            drCli("aAbo") = 0D
            drCli("aSal") = 0D
            drCli("aPor") = 0D
        Next
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strSal = "SELECT aCli, " & _
            "SUM(CASE WHEN aFec < @Fec1 THEN COALESCE(aDeb, 0) - COALESCE(aHab, 0) ELSE 0 END) AS aIni, " & _
            "SUM(CASE WHEN aFec >= @Fec1 THEN COALESCE(aDeb, 0) ELSE 0 END) AS aCar, " & _
            "SUM(CASE WHEN aFec >= @Fec1 THEN COALESCE(aHab, 0) ELSE 0 END) AS aAbo " & _
            "FROM vwCdx WHERE aFec < @Fec2 GROUP BY aCli"
            cmdSal = New SqlCommand(strSal, cnnBDCxc)
            cmdSal.Parameters.AddWithValue("@Fec1", dtpFechaIni.Value.Date)
            ' The end date plus one day, used with <, so movements with a time on the last day are
            ' still included.
            cmdSal.Parameters.AddWithValue("@Fec2", dtpFechaFin.Value.Date.AddDays(1))
            darSal = cmdSal.ExecuteReader()
            While darSal.Read()
                strCve = darSal("aCli").ToString.Trim
                ' Customers present in vwCdx but absent from OpeCli are ignored.
                If vecCli.ContainsKey(strCve) Then
                    drCli = vecCli(strCve)
                    drCli("aIni") = Valor_Dec(darSal("aIni"))
                    drCli("aCar") = Valor_Dec(darSal("aCar"))
                    drCli("aAbo") = Valor_Dec(darSal("aAbo"))
                    drCli("aSal") = CDec(drCli("aIni")) + CDec(drCli("aCar")) - CDec(drCli("aAbo"))
                End If
            End While
            ' If the query fails, the message is shown and every row keeps the zeros set above.
            ' The total below is still recomputed.
            darSal.Close()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdSal.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
        ' Summed over the whole table, not the view, so filtering never changes this denominator.
        decSalTot = 0
        For Each drCli In datCli.Rows
            decSalTot = decSalTot + CDec(drCli("aSal"))
        Next
        lblSalTot.Text = Format(decSalTot, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Turns Nothing or DBNull into 0, so a missing sum never reaches CDec.
    ''' </summary>
    Private Function Valor_Dec(ByVal objValor As Object) As Decimal
        If objValor Is Nothing OrElse IsDBNull(objValor) Then
            Return 0
        End If
        Return CDec(objValor)
    End Function

    ''' <summary>
    ''' Filter first, then rebind, then total. The totals always describe exactly the rows the grid
    ''' shows.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdCli.DataSource = davCli
        Exhibe_Totales()
    End Sub

    Private Sub Ejecuta_Proceso()
        strFiltro = ""
        ' The name filter matches anywhere in aNom. For example, "50%" builds (aNom LIKE
        ' '*50[%]*'), and O'Neil has its quote doubled.
        If txtNombre.Text <> "" Then
            ' Filtro del DataView: * es el comodín; *, %, [ y ] escritos por el usuario van entre
            ' corchetes para que se busquen tal cual.
            Agrega_Filtro("(aNom LIKE '*" & System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "*')")
        End If
        ' Applied only after Leer_Cli has confirmed the key. A key such as "00000" gives Val 0 and
        ' adds no filter.
        If Val(txtCli.Text.Trim) > 0 And bolExisteCli Then
            Agrega_Filtro("(aCli = '" & Replace(txtCli.Text.Trim, "'", "''") & "')")
        End If
        ' A group key applies only when typed to the box's full MaxLength and confirmed by
        ' Leer_Gpo.
        If Len(txtGpo.Text) = txtGpo.MaxLength And bolExisteGpo Then
            Agrega_Filtro("(aGpo = '" & Replace(txtGpo.Text.Trim, "'", "''") & "')")
        End If
        If chkSal.Checked Then
            Agrega_Filtro("(aSal <> 0)")
        End If
        ' An empty string removes every filter. The same text is copied to modStrFiltro.
        davCli.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    ''' <summary>
    ''' Joins the conditions with AND in the order they are added. For example, a name and chkSal
    ''' give "(aNom LIKE '*x*') AND (aSal &lt;&gt; 0)".
    ''' </summary>
    Private Sub Agrega_Filtro(ByVal strFil As String)
        If strFiltro = "" Then
            strFiltro = strFil
        Else
            strFiltro = strFiltro & " AND " & strFil
        End If
    End Sub

    ''' <summary>
    ''' Totales de las filas que pasan el filtro; aPor es la parte de cada cliente en el saldo
    ''' filtrado y decPorcTot la del saldo filtrado en el saldo total.
    ''' </summary>
    Private Sub Exhibe_Totales()
        ' Works only on the visible rows. A first pass sums them, and a second pass needs the
        ' finished decTotSal to set each share.
        Dim intI As Integer
        Dim decSal As Decimal
        decTotIni = 0
        decTotCar = 0
        decTotAbo = 0
        decTotSal = 0
        For intI = 0 To davCli.Count - 1
            decTotIni = decTotIni + CDec(davCli.Item(intI)("aIni"))
            decTotCar = decTotCar + CDec(davCli.Item(intI)("aCar"))
            decTotAbo = decTotAbo + CDec(davCli.Item(intI)("aAbo"))
            decTotSal = decTotSal + CDec(davCli.Item(intI)("aSal"))
        Next
        For intI = 0 To davCli.Count - 1
            decSal = CDec(davCli.Item(intI)("aSal"))
            ' Only positive balances get a share, and only when the filtered total is positive.
            ' With balances 300, 100 and -50, the total is 350, so the shares are 85.71, 28.57 and
            ' 0.
            If decTotSal > 0 And decSal > 0 Then
                davCli.Item(intI)("aPor") = Math.Round((decSal / decTotSal) * 100, 2)
            Else
                davCli.Item(intI)("aPor") = 0D
            End If
        Next
        ' For example, a filtered balance of 350 out of 1,400 gives 25, shown as "25.0".
        If decSalTot > 0 And decTotSal > 0 Then
            decPorcTot = (decTotSal / decSalTot) * 100
        Else
            decPorcTot = 0
        End If
        lblCli.Text = Format(davCli.Count, "##0")
        lblIni.Text = Format(decTotIni, "#,##0.00")
        lblCar.Text = Format(decTotCar, "#,##0.00")
        lblAbo.Text = Format(decTotAbo, "#,##0.00")
        lblSal.Text = Format(decTotSal, "#,##0.00")
        lblPorcTot.Text = Format(decPorcTot, "##0.0")
    End Sub

    ''' <summary>
    ''' Looks only in vecCli, so the text must already be the padded, trimmed key. It sets
    ''' bolExisteCli, strNomCli, the error marker and the name label together.
    ''' </summary>
    Private Sub Leer_Cli()
        bolExisteCli = vecCli.ContainsKey(txtCli.Text.Trim)
        If bolExisteCli Then
            strNomCli = vecCli(txtCli.Text.Trim)("aNom").ToString.Trim
            ErrorProv.SetError(txtCli, "")
        Else
            strNomCli = ""
            Microsoft.VisualBasic.Beep()
            ErrorProv.SetError(txtCli, "El cliente no existe")
        End If
        lblNomCli.Text = strNomCli
    End Sub

    ''' <summary>
    ''' A failed query shows its error and leaves bolExisteGpo False, so the beep and the "No
    ''' existe" marker follow as well.
    ''' </summary>
    Private Sub Leer_Gpo()
        bolExisteGpo = False
        strGpoDes = ""
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = @Clave"
            cmdGpo = New SqlCommand(strGpo, cnnBDOpe)
            cmdGpo.Parameters.AddWithValue("@Clave", txtGpo.Text.Trim)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.Read() Then
                Try
                    ' The second column is read as the description. A null or non-string value
                    ' leaves the description empty but still marks the group as existing.
                    strGpoDes = darGpo.GetString(1).Trim()
                Catch ex As Exception
                    strGpoDes = ""
                End Try
                bolExisteGpo = True
            End If
            darGpo.Close()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdGpo.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        If bolExisteGpo Then
            ErrorProv.SetError(txtGpo, "")
        Else
            Microsoft.VisualBasic.Beep()
            ErrorProv.SetError(txtGpo, "No existe el grupo")
        End If
        lblNomGpo.Text = strGpoDes
    End Sub

    ''' <summary>
    ''' A full-length key is looked up and refilters. A partial key refilters only when it clears an
    ''' active filter or the box is emptied, so typing the intermediate digits runs no lookup.
    ''' </summary>
    Private Sub txtCli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        If bLoad = True Then
            Exit Sub
        End If
        If Len(txtCli.Text) = txtCli.MaxLength Then
            Leer_Cli()
            Procesa_grid()
        ElseIf bolExisteCli Or Len(txtCli.Text) = 0 Then
            ' Una clave incompleta o vacía quita el filtro.
            bolExisteCli = False
            lblNomCli.Text = ""
            ErrorProv.SetError(txtCli, "")
            Procesa_grid()
        End If
    End Sub

    ''' <summary>
    ''' Pads a short key with zeros to five characters. The change raises TextChanged, which does
    ''' the lookup when the text has reached MaxLength.
    ''' </summary>
    Private Sub txtCli_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCli.Text) <> 0 And Len(txtCli.Text) < txtCli.MaxLength Then
                ' "42" queda "00042".
                txtCli.Text = StrDup(5 - Len(txtCli.Text), "0") & txtCli.Text
            End If
        End If
    End Sub

    Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        If bLoad = True Then
            Exit Sub
        End If
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            Leer_Gpo()
            Procesa_grid()
        ElseIf bolExisteGpo Or Len(txtGpo.Text) = 0 Then
            ' Una clave incompleta o vacía quita el filtro.
            bolExisteGpo = False
            lblNomGpo.Text = ""
            ErrorProv.SetError(txtGpo, "")
            Procesa_grid()
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtGpo.Text) <> 0 And Len(txtGpo.Text) < txtGpo.MaxLength Then
                ' Same padding for group keys, to three characters, so "7" becomes "007".
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub

    Private Sub txtClave_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCli.KeyPress, txtGpo.KeyPress
        ' Enter, Tab and Escape are swallowed in the key boxes.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        ' Only digits and control characters such as Backspace get through.
        If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the name box and chkSal. Both only refilter the balances already computed and
    ''' never query the database.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged, chkSal.CheckedChanged
        If bLoad = True Then
            Exit Sub
        End If
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Any date change makes the balances stale. Print stays off until Calcular runs, and an
    ''' inverted range also disables Calcular.
    ''' </summary>
    Private Sub dtpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged
        If bLoad = True Then
            Exit Sub
        End If
        ' Un rango nuevo pide Calcular antes de imprimir.
        If dtpFechaIni.Value.Date <= dtpFechaFin.Value.Date Then
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = True
            ErrorProv.SetError(dtpFechaFin, "")
        Else
            Microsoft.VisualBasic.Beep()
            ImprimirToolStripButton.Enabled = False
            CalcularToolStripButton1.Enabled = False
            ErrorProv.SetError(dtpFechaFin, "Rango de fecha inválido")
        End If
    End Sub

    Private Sub mniConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCli.Click
        modStaRep = 0
        Dim frmNew_Consulta_clientes As New frmCxc_ConsultaClientes
        frmNew_Consulta_clientes.ShowDialog()
        ' When no customer is picked, focus returns to the box. Otherwise assigning the key raises
        ' TextChanged, which looks it up if the key is at full length.
        If modClaveCli Is Nothing OrElse modClaveCli.Trim = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli.Trim
        End If
    End Sub

    Private Sub mniConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConGpo.Click
        modStaRep = 0
        Dim ConsultaGrupos As New frmCxc_ConsultaGrupos
        ConsultaGrupos.ShowDialog()
        If modClaveGpo Is Nothing OrElse modClaveGpo.Trim = "" Then
            txtGpo.Focus()
        Else
            txtGpo.Text = modClaveGpo.Trim
        End If
    End Sub

    ''' <summary>
    ''' Clears every filter with bLoad set, so the assignments run no handler. It then resets the
    ''' range and recomputes balances against the customers already loaded, without calling
    ''' Exhibe_grid again.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        bLoad = True
        txtNombre.Text = ""
        txtCli.Text = ""
        txtGpo.Text = ""
        lblNomCli.Text = ""
        lblNomGpo.Text = ""
        bolExisteCli = False
        bolExisteGpo = False
        ErrorProv.SetError(txtCli, "")
        ErrorProv.SetError(txtGpo, "")
        ErrorProv.SetError(dtpFechaFin, "")
        Limite_Fechas()
        Calcular_Saldos()
        bLoad = False
        Procesa_grid()
        ImprimirToolStripButton.Enabled = True
        CalcularToolStripButton1.Enabled = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes for the current pickers and reapplies the filter, then allows printing again.
    ''' </summary>
    Private Sub CalcularToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcularToolStripButton1.Click
        Cursor.Current = Cursors.WaitCursor
        Calcular_Saldos()
        Procesa_grid()
        ImprimirToolStripButton.Enabled = True
        CalcularToolStripButton1.Enabled = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim ImprimiReportes As frmCxc_ImpReportes
        Cursor.Current = Cursors.WaitCursor
        Try
            ' An empty view ends the Try before the report and the audit entry.
            If davCli.Count = 0 Then
                Microsoft.VisualBasic.Beep()
                MessageBox.Show("No hay clientes que cumplan con los filtros.", "Sin información...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If
            ' Only filters actually in effect are described: group and customer count only when
            ' confirmed.
            modFiltros = "Del " & dtpFechaIni.Value.ToShortDateString() & " al " & dtpFechaFin.Value.ToShortDateString()
            If bolExisteGpo And txtGpo.Text <> "" Then
                modFiltros = modFiltros & ",  G:" & txtGpo.Text & " " & strGpoDes.Trim()
            End If
            If bolExisteCli And txtCli.Text <> "" Then
                modFiltros = modFiltros & ",  " & txtCli.Text & " " & strNomCli.Trim()
            End If
            If txtNombre.Text <> "" Then
                modFiltros = modFiltros & ",  Nombre: " & txtNombre.Text.Trim()
            End If
            If chkSal.Checked Then
                modFiltros = modFiltros & ",  Sólo clientes con saldo"
            End If
            modNomCli = "Nombre fiscal del cliente"
            mPorcTot = decPorcTot
            modRep = 21
            ' Commits any pending edit on the grid's current row before the view is handed to the
            ' report form.
            grdCli.BindingContext(davCli).EndCurrentEdit()
            modDataView = davCli
            ImprimiReportes = New frmCxc_ImpReportes
            ImprimiReportes.ShowDialog()
            ' The audit entry is written only after the report dialog closes.
            strTipo = "R"
            strActividad = "Reporte: Saldo de clientes."
            Registra_seguridad()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
End Class
End Namespace
