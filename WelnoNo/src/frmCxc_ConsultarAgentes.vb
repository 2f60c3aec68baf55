' Loads every row of the vwAge view into an in-memory DataView once when the form opens, then
' narrows it by name as the user types and shows the row count. Choosing a row by double-click or
' the insert button copies that row's trimmed aCve value into modClaveAge and closes the form, so
' the caller reads the selection from that module variable. Filtering never queries the database
' again; it only changes RowFilter on the cached view. The print button hands the same filtered
' view to a report form and then logs the action.
Imports System.Data
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultarAgentes
    Private claExhibeLogo As New claseExhibeLogo

    Private cnnBDOpe As New SqlConnection
    Private dapAge As New SqlDataAdapter
    Private dasAge As New DataSet
    Private cmdAge As New SqlCommand
    Private strAge As String
    Private davAge As New DataView
    Private datAge As New DataTable
    Private claRegSeg As New claseRegistraSeguridad

    Private strFiltro, strFilNombre As String

    Private Sub frmCxc_ConsultarAgentes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As claseResizeForm
        Dim objLogo As claseLogoSierra

        ' Cleared first so that closing the form without choosing a row leaves the caller with an
        ' empty key.
        modClaveAge = ""

        Inicializar_filtros()
        Exhibe_grid()
        Tool_tips()
        modStrSort = ""

        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If

        obj = New claseResizeForm
        obj.ResizeForm(Me, mWidht, mHeight)
        ' mGrd is assigned before ResizeGrid because that call receives no grid argument.
        mGrd = grdAge
        obj.ResizeGrid()

        Me.CenterToScreen()

        objLogo = New claseLogoSierra
        objLogo.clase_ExhibeLogo()

        ' Logo and icon errors are swallowed so a missing image never stops the form from opening.
        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch de As Exception
            Exit Try
        End Try

        Try
            Me.Icon = objLogo.clase_icon
        Catch dw As Exception
            Exit Try
        End Try

        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Each keystroke reapplies the filter to the cached view rather than requerying.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub grdAge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAge.Click, grdAge.CurrentCellChanged
        ' CurrentRowIndex is -1 when the grid has no current row, for example after a filter that
        ' matches nothing.
        If grdAge.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        grdAge.Select(grdAge.CurrentRowIndex)
    End Sub

    Private Sub grdAge_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAge.DoubleClick
        If grdAge.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()

        grdAge.DataSource = davAge
        lblReg.Text = davAge.Count.ToString
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The escaped text is wrapped in asterisks, so typing ana gives (aNom LIKE '*ana*') and
        ' matches the name anywhere; empty text clears the filter instead.
        strFilNombre = "(aNom LIKE '*" & EscapaFiltro(txtNombre.Text) & "*')"
        strFiltro = ""

        If Not txtNombre.Text = "" Then
            strFiltro = strFilNombre
        End If

        davAge.RowFilter = strFiltro
        ' The active filter is also stored in modStrFiltro for other code to read.
        modStrFiltro = strFiltro

    End Sub

    ''' <summary>
    ''' Escapes text for a DataView filter: a quote is doubled, and *, %, [ and ] are bracketed so
    ''' they match literally, turning O'B* into O''B[*].
    ''' </summary>
    Private Function EscapaFiltro(ByVal strValor As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strValor
            Select Case c
                Case "'"c
                    sb.Append("''")
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub Inactivar_campos()
        grdAge.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub

    Private Sub Asigna_campos()
        ' Indexes davAge rather than the table because the grid rows follow the filtered and
        ' sorted view order.
        modClaveAge = davAge.Item(grdAge.CurrentRowIndex).Item("aCve").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdAge, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            ' The whole view is read once; all later filtering works on this copy.
            strAge = "SELECT * FROM vwAge "
            dapAge.SelectCommand = New SqlClient.SqlCommand(strAge, cnnBDOpe)
            dasAge = New DataSet
            dapAge.Fill(dasAge, "grdAge")
            datAge = dasAge.Tables("grdAge")
            If Not dasAge Is Nothing Then
                davAge = New DataView
                davAge = dasAge.Tables("grdAge").DefaultView
                grdAge.DataSource = davAge
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapAge.Dispose()
            dasAge.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' Runs after the Finally block, counting rows in the view left bound to the grid.
        lblReg.Text = davAge.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank input yields the SQL keyword NULL; otherwise quotes are doubled, the value trimmed
        ' and quoted, so " O'Hara " becomes 'O''Hara'.
        If strValor.Trim = "" Then
            Return "NULL"
        End If

        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' When the box held text, clearing it already raises TextChanged and refilters;
        ' Procesa_grid then runs once more.
        Inicializar_filtros()

        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            ' With no current row Asigna_campos throws, so the form stays open and modClaveAge
            ' stays empty.
            Asigna_campos()
            Me.Close()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' The report reads its settings from module variables, and modDataView gets the
            ' filtered view so only the rows on screen are printed.
            mintRep = 1
            modRep = 25
            modDataView = davAge

            Dim frm As New frmCxc_ImpReportes
            frm.ShowDialog()

            ' The security log entry is written only after the report dialog closes.
            strTipo = "R"
            strActividad = "Reporte: Agentes."
            Registra_seguridad()

        Catch ex As Exception
            Exit Try
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
