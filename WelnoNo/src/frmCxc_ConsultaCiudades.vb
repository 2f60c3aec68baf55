Namespace WelnoNo
Partial Public Class frmCxc_ConsultaCiudades
    Inherits System.Windows.Forms.Form

    Dim claExhibeLogo As New claseExhibeLogo

    'privados para el manejo de los datos
    Private cnnBDOpe As New SqlClient.SqlConnection
    Private dapCiudades As New SqlClient.SqlDataAdapter
    Private dasCiudades As New DataSet
    Private cmdCiudades As New SqlClient.SqlCommand
    Private strCiudades As String
    Private davCiudades As New DataView

    'para el manejo del grid
    Dim claRegSeg As New claseRegistraSeguridad
    Dim intMensaje As Integer
    Dim intRenglon As Integer = -1
    Dim intCol As Integer = -1
    Dim intColAnt As Integer = -1
    Dim strColSort As String

    ''' <summary>
    ''' A dialog closed without a choice leaves an empty key for the caller.
    ''' </summary>
    Private Sub frmCom_CatalogoCiudades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'limpiando campo publico para eliminar basura
        modClaveCiudad = ""

        'exhibe el grid de registros en la tabla
        Call Exhibe_grid()

        'pone tool_tip
        Call Tool_tips()

        'pone variable de str_sort en vacio
        modStrSort = ""


        'cambio el tamaño del forma deacuerdo a la resolucion
        Dim resizer As New claseResizeForm
        resizer.ResizeForm(Me, mWidht, mHeight)

        'cambia el tamaño del grid para que se vea el scroll
        mGrd = Me.grdCiudades
        ' mGrd is set first because ResizeGrid takes no grid argument.
        resizer.ResizeGrid()

        'acomoda el formulario al centro de la pantalla
        Me.CenterToScreen()

        'coloca icono en el form
        Dim objLogo As New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        ' A failure here keeps the designer's logo and icon.
        Try
            Me.PicLogo.Image = objLogo.clase_picLogo1c
        Catch ePiclogo As Exception
        End Try

        Try
            Me.Icon = objLogo.clase_icon
        Catch eIcon As Exception
        End Try
    End Sub

    Private Sub grdCiudades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCiudades.DoubleClick, grdCiudades.Click
        If Me.grdCiudades.CurrentRowIndex <> -1 Then
            Me.grdCiudades.Select(Me.grdCiudades.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCiudades_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCiudades.DoubleClick

        If Me.grdCiudades.CurrentRowIndex <> -1 Then

            ' asigna valores
            Call Asigna_campos()

            ' cierra la forma
            Me.Close()

        End If
    End Sub

    Private Sub Inactivar_campos()

        Me.grdCiudades.Enabled = False

        Me.InsertarToolStripButton.Enabled = False
        Me.ImprimirToolStripButton.Enabled = False

    End Sub

    Private Sub Asigna_campos()

        ' The grid is bound to the table, which shows its DefaultView, so CurrentRowIndex follows
        ' the same sort order as davCiudades even after a header click re-sorts it.
        modClaveCiudad = Me.davCiudades.Item(Me.grdCiudades.CurrentRowIndex)("aCve").ToString.Trim

    End Sub

    Private Sub Tool_tips()

        Me.ToolTip1.SetToolTip(Me.grdCiudades, "Doble click en registro para insertar" + ControlChars.Cr + _
                                               "Click en columna para ordenar")

    End Sub

    Private Sub Exhibe_mensaje()

        ' mensajes de información
        Select Case intMensaje
            Case 1
                MessageBox.Show("Campo sin información", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Case 2
                MessageBox.Show("No se permite doble click", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Select

    End Sub

    Private Sub Exhibe_grid()

        Try
            ' se instancia la conexión a la base de datos y se abre
            Me.cnnBDOpe.ConnectionString = modstrcnnBDOpe
            Me.cnnBDOpe.Open()

            ' Se instancia y llena el DataAdapter
            Me.strCiudades = "SELECT * FROM vwCiu "

            Me.dapCiudades = New SqlClient.SqlDataAdapter(Me.strCiudades, Me.cnnBDOpe)
            Me.dasCiudades = New DataSet
            ' The table name "tblCiu" must match the MappingName of DataGridTableStyle1, and the
            ' view must return the aCve, aCiu and aEdo columns the column styles map to, or the
            ' grid falls back to default columns.
            Me.dapCiudades.Fill(Me.dasCiudades, "tblCiu")

            ' se despliega
            If Not Me.dasCiudades Is Nothing Then
                Me.grdCiudades.DataSource = Me.dasCiudades.Tables("tblCiu")
                If Not Me.grdCiudades.TableStyles.Contains(Me.DataGridTableStyle1) Then Me.grdCiudades.TableStyles.Add(Me.DataGridTableStyle1)
                Me.davCiudades = Me.dasCiudades.Tables("tblCiu").DefaultView
            End If

        Catch eSQL As Exception
            MessageBox.Show("Error al exhibir grid: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed here whether or not the fill succeeded.
            Me.dapCiudades.Dispose()
            Me.dasCiudades.Dispose()
            Me.cnnBDOpe.Close()
            Me.cnnBDOpe.Dispose()
        End Try

    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click

        ' With no readable row, Asigna_campos throws before Close, so the form stays open and the
        ' key stays empty.
        Try
            'asignando los datos al formulario de Usuario
            Call Asigna_campos()

            ' cerrando la pantalla
            Me.Close()
        Catch eEventButton As Exception
        End Try

    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Try
            'asignando valores
            mRep = 0 'para decir que no es reporteador y que muestre los datos

            'para ver que reporte se imprimirá
            modRep = 5

            ' The report gets the same view object, so it prints rows in the grid's current sort
            ' order.
            modDataView = Me.davCiudades

            Dim frmCxc_ImpReportes As New frmCxc_ImpReportes
            ' ShowDialog blocks, so the log entry below is written only after the report window
            ' closes; an exception there skips the log.
            frmCxc_ImpReportes.ShowDialog()

            'para registros en la tabla de seguridad
            strTipo = "R"
            strActividad = "Reporte: Catálogo de ciudades"
            Registra_seguridad()

        Catch eEventButton As Exception
            MessageBox.Show("Error al imprimir reporte: " + eEventButton.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
