' Shows the SAT bank catalog from the vwSatBan view in a grid and returns the bank the user picks.
' Loading reads every row once into a DataView bound to the grid, and typing in txtNombre only
' changes that view's RowFilter, so no further queries are run. A double-click or the insert
' button copies the chosen row's key, RFC and name into shared module variables, picking the
' issuer or receiver set by mBco, and then closes the form. The module variables are how the
' calling code gets the choice.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing.Printing

Namespace WelnoNo
Public Class frmCxc_ConsultaBcoSat

#Region "Declaraciones"
    Private claExhibeLogo As New claseExhibeLogo
    Dim cnnBDCnt As New SqlClient.SqlConnection
    Dim cnnBDOpe As New SqlClient.SqlConnection

    Dim dapBco As New SqlClient.SqlDataAdapter
    Dim dasBco As New DataSet
    Dim cmdBco As New SqlClient.SqlCommand
    Dim strBco As String
    Dim davBco As New DataView
    Dim datBco As New DataTable

    Dim cmdDatos As New SqlClient.SqlCommand
    Dim strDatos As String

    'Sql SqlDataAdapter para la DataGrid
    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim dasGpo As New DataSet
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable

    'Sql para puestos
    Dim dapPue As New SqlClient.SqlDataAdapter
    Dim cmdPue As New SqlClient.SqlCommand
    Dim darPue As SqlClient.SqlDataReader
    Dim dasPue As New DataSet
    Dim strPue As String

    'Datarows para puestos
    Dim dr1, dr2 As DataRow
    Dim claRegSeg As New claseRegistraSeguridad

    Dim strFiltro As String
    Dim strFilNombre As String

    Dim strBas, strCve, strPer As String
    Dim intI As Int32
#End Region

    ''' <summary>
    ''' The data must be loaded before anything filters or reads davGpo. When modStaRep is 1 the
    ''' insert button is disabled, so a row can only be taken by double-click.
    ''' </summary>
    Private Sub frmCxc_ConsultaBcoSat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Inicializar_filtros()
        Exhibe_grid()
        Tool_tips()
        ' Clears the shared sort and SAT key so values from an earlier use of the form are not
        ' carried over.
        modStrSort = ""
        mCveSat = ""
        If modStaRep = 1 Then
            Try
                InsertarToolStripButton.Enabled = False
            Catch ex As Exception

            End Try
        End If


        ' Resizes the form to the shared mWidht and mHeight, then resizes the grid, which is
        ' passed through mGrd.
        Dim fm As claseResizeForm = New claseResizeForm
        fm.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdGpo
        fm.ResizeGrid()
        Me.CenterToScreen()
        Dim cls As claseLogoSierra = New claseLogoSierra
        cls.clase_ExhibeLogo()
        Try
            PicLogo.Image = cls.clase_picLogo1c
        Catch ex As Exception

        End Try
        Try
            Me.Icon = cls.clase_icon
        Catch ex As Exception

        End Try
        txtNombre.Focus()
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub

    ''' <summary>
    ''' Also runs when the current cell changes, so keyboard moves select the whole row as well.
    ''' </summary>
    Private Sub grdGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.Click, grdGpo.CurrentCellChanged
        If Me.grdGpo.CurrentRowIndex <> -1 Then
            grdGpo.Select(grdGpo.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdGpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGpo.DoubleClick
        If Me.grdGpo.CurrentRowIndex <> -1 Then
            Insertar_BcoSat()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' All five outputs are cleared first, so the side that is not chosen stays empty. Any mBco
    ''' other than 0 or 1 leaves every output blank. CurrentRowIndex indexes the filtered view the
    ''' grid is bound to, so it reads the row the user sees.
    ''' </summary>
    Private Sub Insertar_BcoSat()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        mCveBcoSat = ""
        mRfcBcoEmi = ""
        mRfcBcoRec = ""
        mNomBcoEmi = ""
        mNomBcoRec = ""
        Select Case mBco
            Case 0  ' emisor
                mCveBcoSat = davGpo.Item(Me.grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
                mRfcBcoEmi = davGpo.Item(Me.grdGpo.CurrentRowIndex).Item("aRfc").ToString.Trim
                mNomBcoEmi = davGpo.Item(Me.grdGpo.CurrentRowIndex).Item("aNom").ToString.Trim
            Case 1  ' receptor
                mCveBcoSat = davGpo.Item(Me.grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
                mRfcBcoRec = davGpo.Item(Me.grdGpo.CurrentRowIndex).Item("aRfc").ToString.Trim
                mNomBcoRec = davGpo.Item(Me.grdGpo.CurrentRowIndex).Item("aNom").ToString.Trim
        End Select
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs strDatos as a statement that returns no rows, on a freshly opened connection. An error
    ''' is shown but not rethrown. The connection is disposed either way, so each call must set the
    ''' connection string again.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            'en las actualizaciones que no regresan valores
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' borra la conexion a la bd
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        grdGpo.DataSource = davGpo
        lblReg.Text = davGpo.Count.ToString
    End Sub

    Private Sub Ejecuta_Proceso()
        ' With "50%" typed, the filter becomes (aNom LIKE '*50[%]*'), which matches the literal
        ' percent sign anywhere in the name.
        strFilNombre = "(aNom LIKE '*" & EscapaFiltro(txtNombre.Text) & "*')"
        strFiltro = ""
        ' An empty box gives an empty RowFilter, which shows all rows again.
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If

        davGpo.RowFilter = strFiltro
        ' The active filter is shared through modStrFiltro.
        modStrFiltro = strFiltro

    End Sub

    ''' <summary>
    ''' Puts each wildcard or bracket character inside brackets so RowFilter treats it as a literal,
    ''' and doubles single quotes so the string literal stays closed. For example, a*b becomes a[*]b
    ''' and O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapaFiltro(ByVal strValor As String) As String
        Dim sb As New StringBuilder
        For Each c As Char In strValor
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub Inactivar_campos()
        grdGpo.Enabled = False
        InsertarToolStripButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the selected row's key into both mCveSat and modClaveCat.
    ''' </summary>
    Private Sub Asigna_campos()
        mCveSat = davGpo.Item(grdGpo.CurrentRowIndex).Item("aCve").ToString.Trim
        modClaveCat = mCveSat
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdGpo, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    ''' <summary>
    ''' Fills an in-memory table and takes its DefaultView. After the connection closes, filtering
    ''' and sorting keep working on that table. If the query fails, only the message is shown and
    ''' davGpo keeps its earlier value.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strGpo = "SELECT * FROM vwSatBan "
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpe)
            dasGpo = New DataSet
            dapGpo.Fill(dasGpo, "grdGpo")
            'aqui se carga la info a un datatable, para poder hacer un dataview
            datGpo = dasGpo.Tables("grdGpo")
            If Not dasGpo Is Nothing Then
                'crea la dataview
                davGpo = New DataView()
                davGpo = dasGpo.Tables("grdGpo").DefaultView
                grdGpo.DataSource = davGpo
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' Shows the total number of loaded rows, because no filter has been applied yet.
        lblReg.Text = davGpo.Count.ToString
    End Sub
    Private Sub Inicializar_filtros()
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' A blank or all-space value becomes the unquoted SQL NULL. Any other value has its quotes
    ''' doubled and is trimmed and wrapped, so "  ab'c " becomes 'ab''c'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        'replace caracteres "weird" para SQL
        strValor = Replace(strValor, "'", "''")

        Return ("'" & strValor.Trim & "'")
    End Function

    ''' <summary>
    ''' Does the same as a double-click on the grid. It does nothing when no row is current.
    ''' </summary>
    Private Sub InsertarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        If Me.grdGpo.CurrentRowIndex <> -1 Then
            Insertar_BcoSat()
            Me.Close()
        End If
    End Sub
End Class
End Namespace
