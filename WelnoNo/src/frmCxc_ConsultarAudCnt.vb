' Declares the state of a Windows Forms window that works over several SQL Server databases: grid
' columns, date pickers, total labels, and one connection plus command, adapter, dataset, view,
' table and reader group per query. The constructor and Dispose are the only code; every other
' member is a field that the form's event handlers can share between calls. Each query group keeps
' its own connection, so results from different databases can be read at the same time.
Imports System.IO
Imports System.Data.SqlClient
Imports InstServSierra.InstalaSierra
Imports dllActualizaBDCnt.ActualizaBDCnt
Imports dllActualizaBDOpe.ActualizaBDOpe
Imports dllActualizaBDCxc.ActualizaBDCxc
Imports ZipForge

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarAudCnt
#Region "Declaraciones"
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Visual Basic runs the field initializers below right after MyBase.New, so every field
    ''' created with New already exists when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The flag is True only on an explicit Dispose call, so the finalizer path never touches
        ' managed components that may already be collected.
        If disposing Then
            ' The container can be Nothing when the form holds no components that need it, so the
            ' check avoids a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs whatever the flag is, so the base Form always releases its own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and assigning a
    ''' new instance to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' The grid columns use the DataGridTextBoxColumnNoActiveCell type rather than the standard
    ''' DataGridTextBoxColumn.
    ''' </summary>
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents Doc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Deb As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Num As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents Hab As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Des As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDocs As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmnuDoc As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConDoc As System.Windows.Forms.MenuItem
    Friend WithEvents Pol As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

#End Region
    Dim claExhibeLogo As New claseExhibeLogo

    ''' <summary>
    ''' There are nine separate connections because a SqlConnection allows only one open
    ''' SqlDataReader at a time unless multiple active result sets are enabled, so each reader needs
    ''' its own connection to stay open alongside the others.
    ''' </summary>
    Dim cnnBDCxc As New SqlConnection
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDCxcSal As New SqlConnection
    Dim cnnBDCxc2 As New SqlConnection
    Dim cnnBDCnt As New SqlConnection
    Dim cnnBDCntPol As New SqlConnection
    Dim cnnBDCxcFec As New SqlConnection
    Dim cnnBDCxcDoc As New SqlConnection
    Dim cnnBDOpeCli As New SqlConnection
    Dim claImpTxt As New claseImporteAtexto

    ''' <summary>
    ''' Each query group shares a suffix: cmd holds the command, str its SQL text, dap and das fill
    ''' a DataSet, dat and dav hold a table and a filtered view, and dar is a reader.
    ''' </summary>
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim dapDoc As New SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim strDoc As String
    Dim davDoc As New DataView
    Dim datDoc As New DataTable
    ''' <summary>
    ''' Readers are declared without New because only ExecuteReader creates them.
    ''' </summary>
    Dim darDoc As SqlDataReader

    Dim dapDoc2 As New SqlDataAdapter
    Dim dasDoc2 As New DataSet
    Dim cmdDoc2 As New SqlCommand
    Dim strDoc2 As String
    Dim davDoc2 As New DataView
    Dim datDoc2 As New DataTable
    Dim darDoc2 As SqlDataReader

    Dim dapPol As New SqlDataAdapter
    Dim cmdPol As New SqlCommand
    Dim darPol As SqlDataReader
    Dim dasPol As New DataSet
    Dim strPol As String

    Dim dapCli As New SqlDataAdapter
    Dim cmdCli As New SqlCommand
    Dim darCli As SqlDataReader
    Dim davCli As New DataView
    Dim dasCli As New DataSet
    Dim strCli As String

    Dim dapFec As New SqlDataAdapter
    Dim dasFec As New DataSet
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim davFec As New DataView
    Dim datFec As New DataTable

    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String

    Dim claRegSeg As New claseRegistraSeguridad

    ''' <summary>
    ''' These are fields rather than locals, so filters, totals and counters set in one event
    ''' handler are still there in the next; each handler has to reset them before it reuses them.
    ''' </summary>
    Dim strFiltro, strFilNombre, strFilCli, strFilSal, strClave, strNomCli As String
    Dim strFilFecha, strMsg, strFilDoc As String
    Dim decCar, decAbo, decSal, decLim, decDis As Decimal
    Dim decTotDeb, decTotHab, decTotSal, decSalDoc, decDif As Decimal
    Dim intDias, intI, intJ, intMax, intErr As Integer
    Dim bolExisteCli, bolExisteDoc, bolExistePol As Boolean
    Dim strFecha1, strFecha2, staCnx, strMsgTip, strCvePol As String
    Dim strAudCxp, strTip, strFilAudCxp, strFilTip As String
    Dim dr1, dr2 As DataRow
    Dim datFecha1, datFecha2, datFecha3, datFecVen, datToday As Date

    ''' <summary>
    ''' This starts as True when the form is created.
    ''' </summary>
    Dim bLoad As Boolean = True
    ''' <summary>
    ''' The dialog is created once with the form and reused on every open.
    ''' </summary>
    Dim opfExplorador As New OpenFileDialog
    Dim strArch, strLinea, strTxt, strPF, strPath, strCta, strSalCxc, strSalCnt, strSalDif As String
    Dim proProc As New Process
    Dim stmRuta As Stream
    ''' <summary>
    ''' This path starts with a backslash but has no drive, so on its own it resolves against the
    ''' current drive; it must be appended to a root to point elsewhere.
    ''' </summary>
    Dim strDirUti As String = "\Utilerias SIERRA\Utilerias de Base de datos SQL"
    Dim datFecha As Date
    Dim datFec1, datFec2 As Date
    Dim bolStatus, bolVez As Boolean
    Dim strCveCli, strSalDoc, strCar, strAbo, strCon As String
    Dim intKont, intCon As Integer
    Dim decSalTot, decSalCxc, decSalCnt, decSalDif, decTotDif As Decimal

    ''' <summary>
    ''' With no As clause this field is typed Object, so it can hold any result type, such as a
    ''' dialog result.
    ''' </summary>
    Dim Respuesta 'Para guardar la respuesta si queremos actualizar o no el sistema

#End Region

End Class
End Namespace
