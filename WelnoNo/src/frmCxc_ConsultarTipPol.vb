' Looks up a row from the accounting database view vwTipPol in a grid and hands its key and name
' back through shared mod-prefixed variables. On load the form first checks the connection and
' closes at once if it fails; otherwise it fills a DataView, binds the grid to it, and sizes and
' centers itself. Typing in the name box rebuilds the view's RowFilter, so the grid, the selection
' lookup and the print report all read the same filtered rows. Double-click or Insert copies the
' current row out and closes; Print hands the view to a report form and then calls
' Registra_seguridad.
Imports System.Data
Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_ConsultarTipPol
    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDCnt As New SqlConnection
    Dim dapTipPol As New SqlDataAdapter
    Dim dasTipPol As New DataSet
    Dim cmdTipPol As New SqlCommand
    Dim strTipPol As String
    Dim davTipPol As New DataView
    Dim datTipPol As New DataTable
    Dim claRegSeg As New claseRegistraSeguridad
    Dim strFiltro As String

    Dim strFilNombre As String

    Private Sub frmCnt_ConsultaTipPol_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so a caller reading modClaveTipPol after the form closes gets an empty key
        ' unless a row was chosen.
        modClaveTipPol = ""

        ' An empty string means the connection opened; any other value is the exception message.
        ' The test connection is closed and disposed either way.
        If PruebaConexion_BDCnt() <> "" Then
            MessageBox.Show("Interfase a Contabilidad Inactivada." & Chr(13) & modstrBDCnt & " sin conexión.", "Consulta no autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Inicializar_filtros()
        Exhibe_grid()

        Tool_tips()
        modStrSort = ""

        'para centrar la pantalla en el lugar en donde está operando el usuario y no necesariamente en donde está operando el sistema
        Dim xRES As New claseResizeForm
        xRES.ResizeForm(Me, mWidht, mHeight)
        ' ResizeGrid takes no argument, so the grid is handed over through mGrd before the call.
        mGrd = grdTipPol
        xRES.ResizeGrid()
        Me.CenterToScreen()

        'establece logo de imagen

        Dim x1 As New claseLogoSierra
        x1.clase_ExhibeLogo()

        ' Logo and icon failures are swallowed so the lookup still opens without them.
        Try
            PicLogo.Image = x1.clase_picLogo1c
        Catch exc As Exception
        End Try

        Try
            Me.Icon = x1.clase_icon
        Catch exc As Exception
        End Try


        txtNombre.Focus()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Also wired to CurrentCellChanged, so keyboard moves highlight the whole row as well; -1
    ''' means the grid has no current row, for example when the filter matches nothing.
    ''' </summary>
    Private Sub grdTipPol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTipPol.Click, grdTipPol.CurrentCellChanged
        If grdTipPol.CurrentRowIndex = -1 Then
        Else
            grdTipPol.Select(grdTipPol.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdTipPol_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTipPol.DoubleClick
        ' With no current row the double-click is ignored and the form stays open.
        If grdTipPol.CurrentRowIndex = -1 Then
        Else
            Asigna_campos()
            Me.Close()
        End If
    End Sub


    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdTipPol.DataSource = davTipPol
    End Sub

    Private Sub Ejecuta_Proceso()
        ' Quotes are doubled so the text fits the RowFilter literal, *, %, [ and ] typed by the
        ' user are bracketed so they match literally, and the outer asterisks match anywhere in
        ' aNom: "O'Ne" gives (aNom LIKE '*O''Ne*'). An empty box clears the filter.
        strFilNombre = "(aNom LIKE '*" + System.Text.RegularExpressions.Regex.Replace(txtNombre.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") + "*')"
        strFiltro = ""
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If
        davTipPol.RowFilter = strFiltro
        ' The same filter text is kept in modStrFiltro next to the view.
        modStrFiltro = strFiltro
    End Sub

    Private Sub Inactivar_campos()
        grdTipPol.Enabled = False

        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub

    Private Sub Asigna_campos()
        ' CurrentRowIndex indexes davTipPol directly; this holds because the grid is bound to that
        ' same view, so the index counts rows after filtering and column sorting.
        modClaveTipPol = davTipPol(grdTipPol.CurrentRowIndex).Item("aCve").ToString.Trim
        modNomTipPolPro = davTipPol(grdTipPol.CurrentRowIndex).Item("aNom").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdTipPol, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    ''' <summary>
    ''' Loads vwTipPol into table grdTipPol and binds its DefaultView, which Ejecuta_Proceso later
    ''' filters. Errors are reported in a message box and leave the grid as it was.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            'exhibe Datos en el Grid
            strTipPol = "SELECT * FROM vwTipPol "
            dapTipPol.SelectCommand = New SqlCommand(strTipPol, cnnBDCnt)
            dasTipPol = New DataSet
            dapTipPol.Fill(dasTipPol, "grdTipPol")
            datTipPol = dasTipPol.Tables("grdTipPol")

            If Not dasTipPol Is Nothing Then
                davTipPol = New DataView
                davTipPol = dasTipPol.Tables("grdTipPol").DefaultView
                grdTipPol.DataSource = davTipPol
            End If
        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and failure; the DataView stays bound to the grid after the adapter
            ' and DataSet are disposed.
            dapTipPol.Dispose()
            dasTipPol.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' A blank or all-space value becomes the SQL word NULL; otherwise quotes are doubled and the
    ''' result is trimmed and quoted, so " O'Ne " gives 'O''Ne'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        ' An already open connection counts as success without a new open attempt.
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            Return ""
        End If
    End Function

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        ' The wait cursor covers the reload; clearing the box removes the filter, so the grid
        ' shows every row again.
        Cursor.Current = Cursors.WaitCursor
        Inicializar_filtros()
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        ' If no row is current, the index lookup in Asigna_campos throws; the empty Catch keeps
        ' the form open with nothing assigned.
        Try
            Asigna_campos()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' The report form reads modRep and modDataView, so both are set before ShowDialog; the
            ' view carries the current filter and sort.
            modRep = 36
            modDataView = davTipPol
            Dim frmA As New frmCxc_ImpReportes
            frmA.ShowDialog()
            'registra seguridad
            strTipo = "R"
            strActividad = "Reporte: Tipos de póliza."
            Call Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
