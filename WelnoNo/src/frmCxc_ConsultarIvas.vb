Option Explicit On 

Imports System.Data
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_ConsultarIvas

    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDOpe As New SqlConnection
    
    Dim dapIva As New SqlDataAdapter
    Dim dasIva As New DataSet
    Dim cmdIva As New SqlCommand
    Dim strIva As String

    Dim davIva As New DataView
    Dim datIva As New DataTable

    Dim claRegSeg As New claseRegistraSeguridad

    Dim strFiltro As String
    Dim strFilNombre As String

    Private Sub frmPru_ConsultarIvas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'clave inicial
        modClaveIva = ""

        'inicializa filtros
        Inicializar_filtros()

        'presenta registros
        Exhibe_grid()

        'ayuda para captura
        Tool_tips()

        'variable para ordenamiento de grid
        modStrSort = ""
        'antes de cerrar el load
        If modStaRep = 1 Then
            Me.InsertarToolStripButton.Enabled = False
        End If

        'resize form al tamaño de pantalla
        'y ajuste de grid a pantalla
        Dim objClaseResizeForm As New claseResizeForm
        objClaseResizeForm.ResizeForm(Me, mWidht, mHeight)
        ' mGrd is assigned before ResizeGrid, which is called with no grid argument.
        mGrd = grdIva
        objClaseResizeForm.ResizeGrid()
        ' la siguiente sentencia centra la pantalla 
        Me.CenterToScreen()


        'logo
        Dim objClaseLogoSierra As New claseLogoSierra
        objClaseLogoSierra.clase_ExhibeLogo()
        ' If the logo or icon fails to load, the lookup still opens without it.
        Try
            PicLogo.Image = objClaseLogoSierra.clase_picLogo1c

        Catch ex As System.Exception
        End Try

        Try
            Me.Icon = objClaseLogoSierra.clase_icon
        Catch ex As System.Exception
        End Try


    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Procesa_grid()
    End Sub

    Private Sub grdIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIva.Click, grdIva.CurrentCellChanged
        ' CurrentRowIndex is -1 when the grid has no rows.
        If Me.grdIva.CurrentRowIndex <> -1 Then
            grdIva.Select(Me.grdIva.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdIva_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdIva.DoubleClick
        If Me.grdIva.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Procesa_grid()
        Ejecuta_Proceso()
        Me.grdIva.DataSource = davIva
    End Sub

    Private Sub Ejecuta_Proceso()

        'filtra
        strFiltro = ""
        ' An empty filter shows every row.
        davIva.RowFilter = strFiltro

        'copia regFilter
        modStrFiltro = strFiltro

    End Sub

    Private Sub Inactivar_campos()

        grdIva.Enabled = False
        Me.NuevoToolStripButton.Enabled = False
        Me.InsertarToolStripButton.Enabled = False

    End Sub

    Private Sub Asigna_campos()

        ' The grid is bound to davIva, so CurrentRowIndex counts rows in the view's current order.
        ' With no rows it is -1 and Item throws, which leaves modClaveIva unchanged.
        modClaveIva = davIva.Item(Me.grdIva.CurrentRowIndex).Item("aCve").ToString.Trim

    End Sub

    Private Sub Tool_tips()

        Me.ToolTip1.SetToolTip(Me.grdIva, "Doble click en registro para insertar" + vbCr + "Click en columna para ordenar")

    End Sub


    Private Sub Exhibe_grid()
        'proposito: presentar datos en grid
        Try
            'Connection String
            cnnBDOpe.ConnectionString = modstrcnnBDOpe

            'Se abre la conexión
            cnnBDOpe.Open()

            'consulta sql
            strIva = "SELECT * FROM vwIva "

            ' Create a SqlDataAdapter to retrieve data.
            ' SelectCommand = A Transact-SQL SELECT statement or stored procedure to be used by the SqlDataAdapter.
            ' Connection    = A SqlConnection. When the Connection property is set to a SqlConnection, it must be of type SqlConnection.

            dapIva.SelectCommand = New SqlCommand(strIva, cnnBDOpe)

            'Se genera el DataSet 
            dasIva = New DataSet

            'Se llena el DataAdapter
            'Fill = Adds or refreshes rows in the DataSet to match those in the data source
            dapIva.Fill(dasIva, "grdIva")

            datIva = dasIva.Tables("grdIva")

            If dasIva IsNot Nothing Then

                Me.davIva = New DataView
                Me.davIva = dasIva.Tables("grdIva").DefaultView

                'configuración del grid
                Me.grdIva.DataSource = davIva

            End If

        Catch ex As System.Exception
            'error
            System.Windows.Forms.MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' termina la ejecución
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in Catch, so the connection is closed and
            ' disposed whether Fill succeeds or not.
            dapIva.Dispose()
            dasIva.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub

    Private Sub Inicializar_filtros()

    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        'agregar las comillas a los strings
        'manejar los nulos
        If strValor.Trim = "" Then
            Return ("NULL")
        Else
            'sustituir comilla sencilla con 2 comillas sencillas
            strValor = Replace(strValor, "'", "''")
            Return "'" + strValor.Trim + "'"
        End If

    End Function

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Inicializar_filtros()
        ' This does not query the database again. It only resets the RowFilter on the view loaded
        ' at startup and rebinds it.
        Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        ' If no row is current, the exception from Asigna_campos is swallowed and the form stays
        ' open.
        Try
            Asigna_campos()
            Me.Close()
        Catch exC As Exception
        End Try
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor
        Try
            modRep = 26 'tablas de iva
            ' The report receives the live view, so it prints with the grid's current filter and
            ' order.
            modDataView = davIva

            Dim frmImpReportes As New frmCxc_ImpReportes
            frmImpReportes.ShowDialog()

            ' The security entry is written only after the report dialog closes. If anything
            ' before it throws, no entry is written and the error is swallowed.
            strTipo = "R"
            'Repts Seguridad
            strActividad = "Reporte: Tablas de iva."
            Registra_seguridad()

        Catch exC As Exception
        End Try
        Cursor.Current = Cursors.Default

    End Sub

End Class
End Namespace
