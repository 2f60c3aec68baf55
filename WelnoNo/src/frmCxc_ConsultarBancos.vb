' A bank lookup dialog: on load it reads the vwBancos view once into a DataSet, binds the grid to
' that table's DataView, and then filters the view in memory as the user types a name.
' Double-clicking a row, or pressing the insert button, stores the row's aNum value in modClaveBan
' and closes the form, leaving the key for code outside the form. The print button passes the
' current view to a report form and logs the action. Module-level fields such as modClaveBan,
' modStrFiltro and modDataView carry state between this form and others.
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultarBancos
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private claExhibeLogo As New claseExhibeLogo
    Dim cnnBDCnt As New SqlConnection

    'Tablas
    Dim dapBan As New SqlDataAdapter
    Dim dasBan As New DataSet
    Dim cmdBan As New SqlCommand
    Dim strBan As String

    Dim davBan As New DataView
    Dim datBan As New DataTable

    Dim claRegSeg As New claseRegistraSeguridad

    'validar
    Dim strFiltro, strFilNombre As String

#End Region

#Region "Procedimientos"

    Private Sub frmCnt_ConsultarBancos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first, so closing the form without choosing a row leaves an empty key rather
        ' than one from an earlier use.
        modClaveBan = ""

        Inicializar_filtros()
        Exhibe_grid()
        Tool_tips()

        modStrSort = ""

        ' Only the insert button is disabled here; the double-click handler does not check
        ' modCatCta.
        If modCatCta = 1 Then
            InsertarToolStripButton.Enabled = False
        End If

        Dim objResizeForm As New claseResizeForm
        'Forma
        objResizeForm.ResizeForm(Me, mWidht, mHeight)

        'Grid
        mGrd = grdBan
        ' ResizeGrid takes no argument, so the grid is handed over through mGrd on the line
        ' before.
        objResizeForm.ResizeGrid()

        'Centra la forma
        CenterToScreen()

        'Logo Sierra
        Dim claClaseLogoSierra As New claseLogoSierra
        claClaseLogoSierra.clase_ExhibeLogo()
        ' Missing logo or icon images are ignored so the form still opens.
        Try
            PicLogo.Image = claClaseLogoSierra.clase_picLogo1c
        Catch exc As Exception
        End Try
        Try
            Me.Icon = claClaseLogoSierra.clase_icon
        Catch exc As Exception
        End Try

        txtNombre.Focus()

    End Sub

#End Region

#Region " Control price "

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub grdBan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBan.Click, grdBan.CurrentCellChanged
        ' CurrentRowIndex is -1 when there is no current row, for example when the filter leaves
        ' the view empty.
        If grdBan.CurrentRowIndex <> -1 Then
            grdBan.Select(grdBan.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdBan_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBan.DoubleClick
        If grdBan.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

#End Region

#Region " Funciones y Procedimientos "

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdBan.DataSource = Me.davBan
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The filter is always built, but it is applied only when the box has text. For example,
        ' typing ab'c gives (aNom LIKE '*ab''c*') and typing 50% gives (aNom LIKE '*50[%]*').
        strFilNombre = "(aNom LIKE '*" + EscapaLike(txtNombre.Text) + "*')"
        strFiltro = ""

        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If

        ' An empty RowFilter removes filtering, so every loaded bank is shown again.
        davBan.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    Private Sub Inactivar_campos()
        grdBan.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub

    Private Sub Asigna_campos()
        ' The grid is bound to davBan, so the grid row index selects from the filtered and sorted
        ' view, not from the underlying table order.
        modClaveBan = davBan.Item(grdBan.CurrentRowIndex)("aNum").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdBan, "Doble click en registro para insertar" + Chr(13) + "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            ' Data is loaded only once, here; later filtering works on the in-memory view without
            ' querying the database.
            strBan = "SELECT * FROM vwBancos "
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCnt)
            dasBan = New DataSet()
            dapBan.Fill(dasBan, "grdBan")

            datBan = dasBan.Tables("grdBan")

            If Not dasBan Is Nothing Then
                Me.davBan = New DataView()
                Me.davBan = dasBan.Tables("grdBan").DefaultView
                grdBan.DataSource = Me.davBan
            End If
        Catch exc As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs whether or not the fill succeeded; the connection is closed and disposed here,
            ' so it cannot be reused.
            dapBan.Dispose()
            dasBan.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try

    End Sub

    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    ' Doubles single quotes and encloses *, %, [ and ] in brackets so they match literally.
    Private Function EscapaLike(ByVal strValor As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strValor
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' A blank or whitespace-only value becomes the SQL keyword NULL; otherwise the trimmed text is
    ''' quoted, so " Norte " becomes 'Norte'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            Return "'" + strValor.Trim + "'"
        End If
    End Function

#End Region

#Region " Barra botones "

    Private Sub NuevoToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Inicializar_filtros()
        ' Clearing the name and reapplying the filter shows all rows again.
        Procesa_grid()

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        ' If reading the key fails, the error is ignored and the form stays open, because Close
        ' comes after it.
        Try
            Asigna_campos()
            Me.Close()
        Catch exc As Exception
        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            modRep = 23
            ' The report form gets the current view, so the report reflects the filter typed by
            ' the user.
            modDataView = davBan

            Dim reportes As New frmCxc_ImpReportes
            reportes.ShowDialog()
            ' ShowDialog blocks, so the activity is logged only after the report dialog has
            ' closed.
            strTipo = "R"
            strActividad = "Reporte: Catálogo de Bancos."
            Registra_seguridad()

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

End Class
End Namespace
