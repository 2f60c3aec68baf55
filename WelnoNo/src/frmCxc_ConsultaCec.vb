' Cost-centre picker. It loads the whole CntCec table once into davCec and narrows it by name as
' the user types. A double click or Insertar stores the chosen CntCec_Clave in modClaveCec and
' closes the form. All filtering happens on the in-memory view through Ejecuta_Proceso, and the
' grid, the row count label, modStrFiltro and the printed report all follow that same view.
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultaCec

    Private cnnBDCnt As New SqlConnection
    Private dapCec As New SqlDataAdapter
    Private dasCec As New DataSet
    Private strCec As String
    Private davCec As New DataView

    Private strFiltro, strFilNombre As String

    Private Sub frmCxc_ConsultaCec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As claseResizeForm
        Dim objLogo As claseLogoSierra

        ' Cleared first so that closing without choosing a row leaves no cost centre key.
        modClaveCec = ""

        ' Clearing the search box comes before Exhibe_grid, so the first list is unfiltered.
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
        ' mGrd has to point at grdCec before ResizeGrid, which receives no grid argument.
        mGrd = grdCec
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

    ''' <summary>
    ''' Filtering runs on every change of the text, including Nuevo's clearing of a box that held
    ''' text.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    Private Sub grdCec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCec.Click, grdCec.CurrentCellChanged
        If grdCec.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        grdCec.Select(grdCec.CurrentRowIndex)
    End Sub

    ''' <summary>
    ''' A value of -1 means the grid has no current row; other out-of-range positions are caught in
    ''' Asigna_campos.
    ''' </summary>
    Private Sub grdCec_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCec.DoubleClick
        If grdCec.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()

        ' Rebinding and recounting after each filter change keeps lblReg equal to the number of
        ' rows visible.
        grdCec.DataSource = davCec
        lblReg.Text = davCec.Count.ToString
    End Sub

    Private Sub Ejecuta_Proceso()
        ' Searching 10% gives (CntCec_Nombre LIKE '*10[%]*'), so the percent sign is matched
        ' literally rather than as a wildcard.
        strFilNombre = "(CntCec_Nombre LIKE '*" & EscapaFiltro(txtNombre.Text) & "*')"
        strFiltro = ""

        If Not txtNombre.Text = "" Then
            strFiltro = strFilNombre
        End If

        davCec.RowFilter = strFiltro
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
        ' The grid is bound to davCec, so CurrentRowIndex is a position in the view. An empty
        ' filter result has no row to return: the key stays empty.
        If grdCec.CurrentRowIndex < 0 Or grdCec.CurrentRowIndex >= davCec.Count Then
            Exit Sub
        End If

        modClaveCec = davCec.Item(grdCec.CurrentRowIndex).Item("CntCec_Clave").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdCec, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            ' SELECT * brings every column; the filter and the key lookup rely on CntCec_Nombre
            ' and CntCec_Clave being among them.
            strCec = "SELECT * FROM CntCec ORDER BY CntCec_Clave"
            dapCec.SelectCommand = New SqlCommand(strCec, cnnBDCnt)
            dasCec = New DataSet
            dapCec.Fill(dasCec, "grdCec")
            davCec = dasCec.Tables("grdCec").DefaultView
            grdCec.DataSource = davCec

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            ' The connection is released in Finally even when the query fails; the view keeps the
            ' loaded rows for later filtering.
            dapCec.Dispose()
            dasCec.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        lblReg.Text = davCec.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Nuevo resets the search. Procesa_grid is called directly because clearing an already empty
    ''' box raises no TextChanged.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        Inicializar_filtros()

        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' mRep, modRep and modDataView are all set before the modal report window opens;
            ' Registra_seguridad runs only once that window has closed.
            mRep = 1
            modRep = 2
            ' davCec carries the current RowFilter and sort.
            modDataView = davCec

            Dim frm As New frmCxc_ImpReportes
            frm.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Catálogo de centros de costo."
            Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
