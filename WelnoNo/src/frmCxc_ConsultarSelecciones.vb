' Shows the selection rows of vwSel from the database in modstrcnnBDOpe and filters them live by
' description. The chosen key is returned in the shared modClaveSel. Load queries once into davSel
' and binds grdSel to it, and each keystroke then only resets davSel.RowFilter. A double click or
' the insert button reads the current view row and closes the form. The print button gives the
' filtered view to the report form and afterwards logs the report.
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultarSelecciones

    ''' <summary>
    ''' The connection, adapter and data set matter only during Exhibe_grid. davSel holds the rows
    ''' the grid shows, the filter and the sort, and Asigna_campos reads it by position.
    ''' </summary>
    Private cnnBDOpe As New SqlConnection
    Private dapSel As New SqlDataAdapter
    Private dasSel As New DataSet
    Private strSel As String
    Private davSel As New DataView

    Private strFiltro, strFilNombre As String

    Private Sub frmCxc_ConsultarSelecciones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As claseResizeForm
        Dim objLogo As claseLogoSierra

        ' Cleared first so that closing without choosing a row leaves no selection key.
        modClaveSel = ""

        ' Exhibe_grid replaces davSel with a fresh default view that has no RowFilter, so the
        ' first list is unfiltered.
        Inicializar_filtros()
        Exhibe_grid()
        Tool_tips()
        modStrSort = ""

        ' As a report screen (modStaRep = 1) it only lists and prints.
        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If

        obj = New claseResizeForm
        obj.ResizeForm(Me, mWidht, mHeight)
        ' ResizeGrid works from the shared mGrd rather than an argument, so the grid is assigned
        ' first.
        mGrd = grdSel
        obj.ResizeGrid()

        Me.CenterToScreen()

        objLogo = New claseLogoSierra
        objLogo.clase_ExhibeLogo()

        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch de As Exception
        End Try

        Try
            Me.Icon = objLogo.clase_icon
        Catch dw As Exception
        End Try

        txtNombre.Focus()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub grdSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSel.Click, grdSel.CurrentCellChanged
        ' CurrentRowIndex is -1 when there is no current row. Reacting to CurrentCellChanged keeps
        ' the full row selected when the cell moves by keyboard.
        If grdSel.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        grdSel.Select(grdSel.CurrentRowIndex)
    End Sub

    Private Sub grdSel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSel.DoubleClick
        If grdSel.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()

        grdSel.DataSource = davSel
        lblReg.Text = davSel.Count.ToString
    End Sub

    Private Sub Ejecuta_Proceso()
        ' A box holding a'b*c gives (aDes LIKE '*a''b[*]c*'), so the quote stays inside the
        ' literal and the star matches only itself. When the box is empty the RowFilter is set to
        ' an empty string, which shows every row, and modStrFiltro receives the same string.
        strFilNombre = "(aDes LIKE '*" & EscapaFiltro(txtNombre.Text) & "*')"
        strFiltro = ""

        If Not txtNombre.Text = "" Then
            strFiltro = strFilNombre
        End If

        davSel.RowFilter = strFiltro
        modStrFiltro = strFiltro
    End Sub

    ''' <summary>
    ''' Escapes text for a DataView LIKE filter: quotes are doubled and wildcard or bracket
    ''' characters are wrapped in brackets so they match literally.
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

    Private Sub Asigna_campos()
        ' The grid is bound to davSel, so CurrentRowIndex is a position in the view. An empty
        ' filter result has no row to return: the key stays empty.
        If grdSel.CurrentRowIndex < 0 Or grdSel.CurrentRowIndex >= davSel.Count Then
            Exit Sub
        End If

        ' The row is read from davSel, not from the table, so the index follows the current filter
        ' and sort.
        modClaveSel = davSel.Item(grdSel.CurrentRowIndex).Item("aCve").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdSel, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            ' The data set table is named grdSel. ORDER BY aCve gives the starting order until the
            ' user sorts by clicking a column.
            strSel = "SELECT * FROM vwSel ORDER BY aCve"
            dapSel.SelectCommand = New SqlCommand(strSel, cnnBDOpe)
            dasSel = New DataSet
            dapSel.Fill(dasSel, "grdSel")
            davSel = dasSel.Tables("grdSel").DefaultView
            grdSel.DataSource = davSel

        Catch ex As Exception
            ' A connection or query error only shows a message. Finally closes and disposes the
            ' connection in every case.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapSel.Dispose()
            dasSel.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        lblReg.Text = davSel.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' If the box was already empty, no TextChanged fires, so Procesa_grid is called here to
        ' refresh the grid and the count anyway.
        Inicializar_filtros()

        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        ' There is no -1 test here. Asigna_campos rejects an out-of-range row, and the form then
        ' closes with modClaveSel still empty.
        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' mRep and modRep are set before the modal report form opens, since it takes no
            ' arguments. The activity is recorded only after it closes, and any error is shown.
            mRep = 0
            modRep = 2
            ' davSel carries the current RowFilter and sort.
            modDataView = davSel

            Dim frm As New frmCxc_ImpReportes
            frm.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Catálogo de selecciones."
            Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
