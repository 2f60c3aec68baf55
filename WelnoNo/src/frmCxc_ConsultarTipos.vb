Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Windows.Forms.DataGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Namespace WelnoNo
Public Class frmCxc_ConsultarTipos
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo              'VARIABLE SELECCIÓN DE DATOS
    Dim cnnBDOpe As New SqlClient.SqlConnection
    Dim cnnBDCxc As New SqlClient.SqlConnection           'VARIABLE SELECCIÓN DE DATOS
    Dim dapTip As New SqlClient.SqlDataAdapter            'VARIABLE SELECCIÓN DE DATOS
    Dim dasTip As New DataSet                             'VARIABLE SELECCIÓN DE DATOS
    Dim cmdTip As New SqlClient.SqlCommand                'VARIABLE SELECCIÓN DE DATOS
    Dim strTip As String                                  'VARIABLE SELECCIÓN DE DATOS
    Dim davTip As New DataView
    Dim dapGpo As New SqlClient.SqlDataAdapter            'VARIABLE SELECCIÓN DE DATOS
    Dim dasGpo As New DataSet                             'VARIABLE SELECCIÓN DE DATOS
    Dim cmdGpo As New SqlClient.SqlCommand                'VARIABLE SELECCIÓN DE DATOS
    Dim strGpo As String                                  'VARIABLE SELECCIÓN DE DATOS
    Dim davGpo As New DataView                            'VARIABLE SELECCIÓN DE DATOS
    Dim datGpo As New DataTable
    Dim claRegSeg As New claseRegistraSeguridad               'VARIABLE SELECCIÓN DE DATOS
    Dim intMensaje As Integer                             'VARIABLE SELECCIÓN DE DATOS
    Dim intRenglon As Integer = -1                        'VARIABLE AUXILIAR PARA EDICION DE RENGLON SELECCIONADO DEL GRID
    Dim intCol As Integer = -1                            'VARIABLE AUXILIAR PARA EDICION DE COLUMNA SELECCIONADO DEL GRID
    Dim intColAnt As Integer = -1                         'VARIABLE AUXILIAR PARA EDICION DE COLUMNA SELECCIONADO DEL GRID
    Dim strColSort As String                              'VARIABLE AUXILIAR PARA EDICION DE COLUMNA SELECCIONADO DEL GRID
    Dim dr1, dr2 As DataRow                               'varables para crear registros de usuario v8
    Dim intI, intJ As Integer 'contadores para recorrer tablas
    Dim strCveGpo, strNomGpo As String 'Variables para almacenar valores leidos de la tabla tabGpos
    Dim bLoad As Boolean                                  'VARIABLE AUXILIAR PARA SABER SI ES CARGA DE FORMA

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

  ''' <summary>
  ''' Setting SelectedIndex fires SelectedIndexChanged, so bLoad stays True until Inicializar_Campos
  ''' returns. Otherwise Procesa_grid would filter davTip before Exhibe_grid has loaded it.
  ''' </summary>
  Private Sub frmCxc_ConsultarTipos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Cleared first so that closing without picking a type returns an empty key.
    modClaveTip = ""
    bLoad = True
    Inicializar_Campos()
    bLoad = False
    ' The initial filter reads cmbNat.SelectedIndex, so the initial nature must already be set.
    Exhibe_grid()
    If modNatX <> "" Then
      ' This runs with bLoad False, so it applies a RowFilter to the loaded view. Disabling
      ' GroupBox2 then locks the caller's nature.
      cmbNat.SelectedIndex = CInt(modNatX)
      GroupBox2.Enabled = False
    End If
    ' Must follow Exhibe_grid because it writes group names into the rows of tabTip.
    Cargar_Grupos()
    Tool_tips()
        Dim objResize As New claseResizeForm            'SE AGREGO PARA RESOLUCION DE PANTALLA
        objResize.ResizeForm(Me, mWidht, mHeight)    'SE AGREGO PARA RESOLUCION DE PANTALLA
        ' ResizeGrid works on mGrd, so mGrd is assigned first.
        mGrd = grdTip                       'SE AGREGO PARA RESOLUCION DE PANTALLA
        objResize.ResizeGrid()                      'SE AGREGO PARA RESOLUCION DE PANTALLA
        Me.CenterToScreen()                  'SE AGREGO PARA RESOLUCION DE PANTALLA
        Dim objLogo As New claseLogoSierra
        objLogo.clase_ExhibeLogo()
    ' If the logo or icon fails to load, the designer image and default icon stay.
    Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch ex1 As Exception
        End Try
        Try
            Me.Icon = objLogo.clase_icon
        Catch ex1 As Exception
        End Try
    modStrSort = ""
  End Sub

  ''' <summary>
  ''' This also handles DoubleClick, so the row is highlighted before Asigna_campos reads it.
  ''' </summary>
  Private Sub grdTip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTip.Click, grdTip.DoubleClick
    If grdTip.CurrentRowIndex <> -1 Then
      grdTip.Select(grdTip.CurrentRowIndex)
    End If
  End Sub

  Private Sub grdTip_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTip.DoubleClick
    If grdTip.CurrentRowIndex <> -1 Then
      Asigna_campos()
      Me.Close()
    End If
  End Sub

  Private Sub Inicializar_Campos()
    If modNat = 0 Then
      cmbNat.SelectedIndex = 2
    Else
      cmbNat.SelectedIndex = 0
    End If
  End Sub

  Private Sub Inactivar_campos()
    grdTip.Enabled = False
    InsertarToolStripButton.Enabled = False
    ImprimirToolStripButton.Enabled = False
  End Sub

  Private Sub Asigna_campos()
    ' CurrentRowIndex is a position in davTip, so it must match the view's current filter and sort
    ' order.
    modClaveTip = davTip(grdTip.CurrentRowIndex).Item("aTip").ToString.Trim
  End Sub

  Private Sub Tool_tips()
    ToolTip1.SetToolTip(grdTip, "Doble click en registro para insertar" + Chr(13) + "Click en columna para ordenar")
  End Sub

  Private Sub Exhibe_mensaje()
    Select Case intMensaje
      Case 1
        MessageBox.Show("Campo sin información", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Case 2
        MessageBox.Show("No se permite doble click", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Case Else
    End Select
  End Sub

  Private Sub Exhibe_grid()
    Try
      cnnBDCxc.ConnectionString = modstrcnnBDCxc
      cnnBDCxc.Open()
      strTip = "SELECT * FROM vwTip "
      dapTip = New SqlClient.SqlDataAdapter(strTip, cnnBDCxc)
      dasTip = New DataSet()
      dapTip.Fill(dasTip, "tabTip")
      If dasTip Is Nothing Then Exit Sub
      grdTip.DataSource = dasTip.Tables("tabTip")
      If Not grdTip.TableStyles.Contains(Me.DataGridTableStyle1) Then grdTip.TableStyles.Add(Me.DataGridTableStyle1)
      davTip = dasTip.Tables("tabTip").DefaultView
      Ejecuta_Proceso()
    Catch ex As Exception
      MessageBox.Show("Error al exhibir grid: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      dapTip.Dispose()
      dasTip.Dispose()
      cnnBDCxc.Close()
      cnnBDCxc.Dispose()
    End Try
  End Sub

  Private Sub Cargar_Grupos()
    Dim ex As Exception
    Exhibe_grupos()
    ' Fills aDgp by matching aGpo to the group's aCve. An error on one group is swallowed and only
    ' that group's names stay blank.
    For intI = 0 To davGpo.Count - 1
      Try
        dr1 = dasGpo.Tables("tabGpo").Rows(intI)
        strCveGpo = dr1.Item("aCve")
        strNomGpo = dr1.Item("aDes")
        For intJ = 0 To dasTip.Tables("tabTip").Rows.Count - 1
          dr2 = dasTip.Tables("tabTip").Rows(intJ)
          If Not IsDBNull(dr2.Item("aGpo")) AndAlso dr2.Item("aGpo") = strCveGpo Then
            dr2.Item("aDgp") = strNomGpo
          End If
        Next
      Catch ex
      End Try
    Next
  End Sub

  Private Sub Exhibe_grupos()
    Try
      cnnBDOpe.ConnectionString = modstrcnnBDOpe
      cnnBDOpe.Open()
      strGpo = "SELECT * FROM vwGpo "
      dapGpo.SelectCommand = New SqlClient.SqlCommand(strGpo, cnnBDOpe)
      dasGpo = New DataSet()
      dapGpo.Fill(dasGpo, "tabGpo")
      datGpo = dasGpo.Tables("tabGpo")
      davGpo = New DataView
      davGpo = dasGpo.Tables("tabGpo").DefaultView
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      dapGpo.Dispose()
      dasGpo.Dispose()
      cnnBDOpe.Close()
      cnnBDOpe.Dispose()
    End Try
  End Sub

  Private Function PreparaStr(ByVal strValor As String) As String
    ' A blank value returns the unquoted word NULL. Otherwise apostrophes are doubled and the
    ' value is quoted, so O'Neil becomes 'O''Neil'.
    If strValor.Trim = "" Then
      Return "NULL"
    Else
      strValor = Replace(strValor, "'", "''")
      Return "'" + strValor.Trim() + "'"
    End If
  End Function

  Private Sub cmbNat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNat.SelectedIndexChanged
    If bLoad = False Then
      Procesa_grid()
    End If
  End Sub

  Private Sub Procesa_grid()
    Ejecuta_Proceso()
    grdTip.DataSource = davTip
  End Sub

  Private Sub Ejecuta_Proceso()
    Dim strFiltro1, strFiltro2, strFilAux As String
    strFiltro1 = "(aNat = " + PreparaStr(cmbNat.SelectedIndex.ToString) + ")"
    strFilAux = ""
    ' An empty RowFilter shows every row. The same filter text is stored in modStrFiltro.
    If cmbNat.SelectedIndex <> 2 Then     'Caso específico: dif que no sea todos
      strFilAux = strFiltro1
      davTip.RowFilter = strFilAux
      modStrFiltro = strFilAux
    Else
      davTip.RowFilter = strFilAux
      modStrFiltro = strFilAux
    End If
  End Sub

  Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
    Try
      Call Asigna_campos()
      Me.Close()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
    Try
      modRep = 3
      ' The report receives the view with its current filter, so it prints only what the grid
      ' shows.
      modDataView = davTip
      Dim frmp As New frmCxc_ImpReportes
      frmp.ShowDialog()
      ' The audit entry is written only after the report dialog closes. Any error skips it and
      ' is shown in a message.
      strTipo = "R"
      strActividad = "Reporte: Catálogo de tipos de movimiento"
      Call Registra_seguridad()
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Try
  End Sub
End Class
End Namespace
