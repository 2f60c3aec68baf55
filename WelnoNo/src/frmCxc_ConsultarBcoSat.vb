' A lookup form that reads every row of the vwChpSatBan view once into a DataView, shows it in a
' grid, and narrows it as the user types by setting a RowFilter on aNom, so no further queries run
' after loading. Double-clicking a row or pressing insert copies that row's aCve into mCveSat and
' modClaveCat and closes the form, so the caller reads the choice from those shared variables. The
' print button hands the current filtered view to the report form and then logs the action.
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultarBcoSat
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDCnt As New SqlConnection
    Dim dapGpo As New SqlDataAdapter
    Dim dasGpo As New DataSet
    Dim cmdGpo As New SqlCommand
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    Dim dapPue As New SqlDataAdapter
    Dim cmdPue As New SqlCommand
    Dim darPue As SqlDataReader
    Dim dasPue As New DataSet
    Dim strPue As String
    Dim dr1, dr2 As DataRow
    Dim claRegSeg As New claseRegistraSeguridad
    Dim strFiltro As String
    Dim strFilNombre As String
    Dim strBas As String
    Dim strCve, strPer As String
    Dim intI As Integer
    Private Sub frmCxc_ConsultarBcoSat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inicializar_filtros()
        Call Exhibe_grid()
        Call Tool_tips()
        ' Clears the sort and the chosen key, so a caller sees an empty mCveSat if the form closes
        ' without a pick.
        modStrSort = ""
        mCveSat = ""
        ' Restringe el boton de insertar en consulta
        If modStaRep = 1 Then
            InsertarToolStripButton.Enabled = False
        End If
        Dim claReForm As New claseResizeForm
        claReForm.ResizeForm(Me, mWidht, mHeight)  ' Ajusta el tamaño de la forma 
        ' ResizeGrid is called without arguments, so the grid is set in mGrd just before it.
        mGrd = grdGpo
        claReForm.ResizeGrid()    ' Ajusta el grid 
        Me.CenterToScreen()
        ' Exhibe el logo 
        Dim clase_sier As New claseLogoSierra
        clase_sier.clase_ExhibeLogo()
        ' A logo or icon that fails to load is ignored and the form still opens.
        Try
            PicLogo.Image = clase_sier.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = clase_sier.clase_icon
        Catch ex1 As Exception
        End Try
        txtNombre.Focus()       ' Coloca el foco. 

    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Call Procesa_grid()     ' Procesa el grid 

    End Sub

    ''' <summary>
    ''' Also handles CurrentCellChanged, so moving with the keyboard highlights the whole row too.
    ''' </summary>
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click, grdGpo.CurrentCellChanged
        ' CurrentRowIndex is -1 when the grid has no current row.
        If grdGpo.CurrentRowIndex <> -1 Then
            grdGpo.Select(grdGpo.CurrentRowIndex)
        End If
    End Sub
    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        ' Captura el registro 
        If grdGpo.CurrentRowIndex <> -1 Then
            Call Asigna_campos()
            Me.Close()
        End If
    End Sub
    Private Sub Procesa_grid()
        '
        ' Ejecuta el proceso 
        '
        Call Ejecuta_Proceso()
        ' Asocia el DataView con el DataGrid
        grdGpo.DataSource = davGpo
        lblReg.Text = davGpo.Count.ToString
    End Sub
    Private Sub Ejecuta_Proceso()
        '
        ' Ejecuta el proceso 
        '
        Dim strTexto As String = ""
        ' In a RowFilter LIKE, * and % are wildcards and brackets escape, so each of those
        ' characters is wrapped in brackets to match literally, and a quote is doubled to stay
        ' inside the string literal; typing 50% gives (aNom LIKE '*50[%]*').
        For Each chrLetra As Char In txtNombre.Text
            If "*%[]".IndexOf(chrLetra) >= 0 Then
                strTexto &= "[" & chrLetra & "]"
            ElseIf chrLetra = "'"c Then
                strTexto &= "''"
            Else
                strTexto &= chrLetra
            End If
        Next
        strFilNombre = "(aNom LIKE '*" & strTexto & "*')"

        ' Carga el filtro de búsqueda 

        strFiltro = ""
        ' An empty box leaves the filter empty, which shows every row.
        If txtNombre.Text <> "" Then strFiltro = strFilNombre

        '   Carga el filtro 
        davGpo.RowFilter = strFiltro
        ' The active filter is also stored in modStrFiltro for use outside this form.
        modStrFiltro = strFiltro

    End Sub

    Private Sub Inactivar_campos()
        grdGpo.Enabled = False
        NuevoToolStripButton.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub


    Private Sub Asigna_campos()
        ' The grid is bound to davGpo, so its row index points into the filtered and sorted view,
        ' not the underlying table.
        mCveSat = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
        modClaveCat = mCveSat
    End Sub


    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(Me.grdGpo, "Doble click en registro para insertar" + Chr(13) + "Click en columna para ordenar")
    End Sub
    Private Sub Exhibe_grid()
        Try
            ' Opens, reads and closes the connection in one step; later filtering only works on
            ' the DefaultView kept in davGpo.
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strGpo = "SELECT * FROM vwChpSatBan "
            '
            ' Recupera el catálogo. 
            '
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDCnt)
            dasGpo = New DataSet()
            dapGpo.Fill(dasGpo, "grdGpo")
            datGpo = dasGpo.Tables("grdGpo")
            If Not dasGpo Is Nothing Then
                davGpo = New DataView()
                davGpo = dasGpo.Tables("grdGpo").DefaultView
                '  Asocia el DataView con el DataGrid

                grdGpo.DataSource = davGpo
            End If
        Catch exc As System.Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        ' If loading failed, this shows the count of the view davGpo held before, which starts out
        ' as an empty one.
        lblReg.Text = davGpo.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        '
        ' Prepara los controles para "Capturar" la consulta.
        '

        txtNombre.Text = ""
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank or whitespace input becomes the SQL literal NULL; otherwise quotes are doubled and
        ' the trimmed value is quoted, so " O'Ri " becomes 'O''Ri'.
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        End If
        strValor = Replace(strValor, "'", "''")
        PreparaStr = "'" + strValor.Trim + "'"
    End Function
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor    ' Cursor en forma de reloj 
        ' Clearing the text and filtering again brings back the full list.
        Call Inicializar_filtros()
        Call Procesa_grid()
        Cursor.Current = Cursors.Default       ' Default cursor value
    End Sub

    ''' <summary>
    ''' With no current row, Asigna_campos throws, the exception is swallowed, and the form stays
    ''' open.
    ''' </summary>
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            Call Asigna_campos()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor    ' Cursor en forma de reloj 
        Try
            ' The report number and the current filtered view are passed to the report form
            ' through module variables.
            modRep = 60 '    Asigna el reporte 
            modDataView = davGpo
            Dim frmImpReportes As New frmCxc_ImpReportes
            frmImpReportes.ShowDialog()
            ' The security entry is recorded only after the report dialog has closed without an
            ' exception.
            strTipo = "R"
            strActividad = "Reporte: Catálogo de Bancos SAT."
            Registra_seguridad()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default       ' Default cursor value
    End Sub

End Class
End Namespace
