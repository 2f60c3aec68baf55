' Lets the user search the detail accounts of the accounting catalogue by name and pick one, whose
' key is returned in modClaveCnt. Exhibe_grid queries the database once into davCta. After that,
' typing in txtNombre only changes davCta's RowFilter through Procesa_grid and Ejecuta_Proceso,
' and the grid and row count follow that view. A double click or Insertar runs Asigna_campos and
' closes the form. Imprimir hands the same filtered view to frmCxc_ImpReportes.
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_CatCtaDesMay

    Private cnnBDCnt As New SqlConnection
    Private dapCta As New SqlDataAdapter
    Private dasCta As New DataSet
    Private strCta As String
    Private davCta As New DataView

    Private strFiltro, strFilNombre As String

    Private Sub frmCxc_CatCtaDesMay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As claseResizeForm
        Dim objLogo As claseLogoSierra

        ' Cleared first so that closing without choosing a row leaves no account key.
        modClaveCnt = ""

        ' The search box is emptied before the rows arrive, so the first list shown is the whole
        ' unfiltered result.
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
        ' ResizeGrid takes no grid argument; it reaches grdCta through the shared mGrd, which has
        ' to be set before the call.
        mGrd = grdCta
        obj.ResizeGrid()

        Me.CenterToScreen()

        objLogo = New claseLogoSierra
        objLogo.clase_ExhibeLogo()

        ' The logo and icon are decorative: a failure assigning either is ignored and the form
        ' still opens.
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
    ''' Each keystroke refilters rows already held in memory; no query runs here.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Also wired to CurrentCellChanged, so moving with the keyboard highlights the whole row and
    ''' not only the cell.
    ''' </summary>
    Private Sub grdCta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCta.Click, grdCta.CurrentCellChanged
        If grdCta.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        grdCta.Select(grdCta.CurrentRowIndex)
    End Sub

    Private Sub grdCta_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCta.DoubleClick
        If grdCta.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()

        grdCta.DataSource = davCta
        lblReg.Text = davCta.Count.ToString
    End Sub

    Private Sub Ejecuta_Proceso()
        ' The pattern has * on both ends, so the text matches anywhere in the name; typing o'b
        ' gives (aNom LIKE '*o''b*'). An empty box leaves the filter empty and every row shows.
        strFilNombre = "(aNom LIKE '*" & EscapaFiltro(txtNombre.Text) & "*')"
        strFiltro = ""

        If Not txtNombre.Text = "" Then
            strFiltro = strFilNombre
        End If

        davCta.RowFilter = strFiltro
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
        ' The grid is bound to davCta, so CurrentRowIndex is a position in the view. An empty
        ' filter result has no row to return: the key stays empty.
        If grdCta.CurrentRowIndex < 0 Or grdCta.CurrentRowIndex >= davCta.Count Then
            Exit Sub
        End If

        modClaveCnt = davCta.Item(grdCta.CurrentRowIndex).Item("aCve").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdCta, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            ' Detail accounts only: levels 2 to 4 with no account below them, each with the names of
            ' its mayor and of its upper subaccounts.
            strCta = "SELECT Cta.CntCat_Clave AS aCve, Cta.CntCat_Nombre AS aNom, May.CntCat_Nombre AS aMay," _
                & " Sub1.CntCat_Nombre AS aSub, Sub2.CntCat_Nombre AS aSsb FROM CntCat Cta" _
                & " LEFT OUTER JOIN CntCat May ON May.CntCat_Clave = LEFT(Cta.CntCat_Clave, 4)" _
                & " LEFT OUTER JOIN CntCat Sub1 ON LEN(Cta.CntCat_Clave) > 9 AND Sub1.CntCat_Clave = LEFT(Cta.CntCat_Clave, 9)" _
                & " LEFT OUTER JOIN CntCat Sub2 ON LEN(Cta.CntCat_Clave) > 14 AND Sub2.CntCat_Clave = LEFT(Cta.CntCat_Clave, 14)" _
                & " WHERE LEN(Cta.CntCat_Clave) > 4 AND NOT EXISTS (SELECT * FROM CntCat Hija" _
                & " WHERE LEN(Hija.CntCat_Clave) > LEN(Cta.CntCat_Clave)" _
                & " AND LEFT(Hija.CntCat_Clave, LEN(Cta.CntCat_Clave)) = Cta.CntCat_Clave)" _
                & " ORDER BY Cta.CntCat_Clave"
            ' The joins use the 4, 9 and 14 character prefixes of the key. A key of 9 characters
            ' or fewer gets only aMay, while one longer than 14 gets aMay, aSub and aSsb. NOT
            ' EXISTS drops any key that a longer key begins with.
            dapCta.SelectCommand = New SqlCommand(strCta, cnnBDCnt)
            dasCta = New DataSet
            dapCta.Fill(dasCta, "grdCta")
            davCta = dasCta.Tables("grdCta").DefaultView
            grdCta.DataSource = davCta

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapCta.Dispose()
            dasCta.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        lblReg.Text = davCta.Count.ToString
    End Sub

    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying the box raises TextChanged only when it held text; the explicit Procesa_grid also
    ''' refreshes the view when it was already empty.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        Inicializar_filtros()

        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' With no valid current row, Asigna_campos leaves modClaveCnt empty, and the form closes
    ''' anyway.
    ''' </summary>
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Asigna_campos()
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' modRep and modDataView are set before the modal report window opens. The security
            ' entry is recorded only after that window closes, with strTipo and strActividad
            ' assigned first because Registra_seguridad takes no arguments.
            modRep = 41
            ' davCta carries the current RowFilter and sort.
            modDataView = davCta

            Dim frm As New frmCxc_ImpReportes
            frm.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Catálogo de cuentas contables."
            Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
End Namespace
