' Declares the state of a Windows Forms window: the designer-created controls it shows, plus the
' ADO.NET connections, commands, adapters, data sets, views and readers, filter strings and
' running totals that its event code shares. The constructor prepares the base form and then calls
' InitializeComponent, which fills in the control fields. Dispose releases the component container
' before the base form releases itself. The data fields come in groups with matching suffixes
' (Doc, InfAnu, Gpo, Cli, Cli2, Fec, Cdx), so each group keeps its own results. Every field here
' is form-level, so values left by one handler are still there when the next one runs.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' MyBase.New sets up the base Form before InitializeComponent creates the controls and adds
    ''' them to it. Until InitializeComponent returns, every WithEvents control field below is still
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True, which means an explicit Dispose
    ''' call rather than finalization. components can be Nothing, so it is checked first. The base
    ''' Dispose runs in every case, after the container is released.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, Handles clauses can bind handlers to them. Assigning a
    ''' new object to one of these fields moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' These grid column styles use the custom column type named in the declaration rather than the
    ''' standard DataGridTextBoxColumn.
    ''' </summary>
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents Doc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Imp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Num As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents Abo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sals As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fraDiasRot As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents lblDocs As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRep As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radNum As System.Windows.Forms.RadioButton
    Friend WithEvents radNom As System.Windows.Forms.RadioButton
    Friend WithEvents gbOrd As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVen As System.Windows.Forms.CheckBox
    Friend WithEvents Dias As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Venc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmnuGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so code there must not touch the
    ''' form's controls directly. When RunWorkerAsync is started from the UI thread, ProgressChanged
    ''' and RunWorkerCompleted are raised back on that thread.
    ''' </summary>
    Friend WithEvents Bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblMov As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents lblTotCli As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblSalTot As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCorp As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This menu is a ContextMenuStrip, while cmnuConCli and cmnuGpo are older ContextMenu objects.
    ''' Each kind is attached through its own property: ContextMenuStrip for this one, ContextMenu
    ''' for the others.
    ''' </summary>
    Friend WithEvents cmnuGpoCorp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarGruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDes As System.Windows.Forms.CheckBox
    Friend WithEvents chkInfAnu As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDocX As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtRefX As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents aRef As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmnuConFac As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkSinFolio As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkEsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkConSal As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalcularToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReferenciaToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    '***************************************************************************
    'Declaraciones de variables

    'Variables de conexion con las Bases de Datos
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' There are eleven SqlConnection objects. Each is created empty, so it is not Nothing but
    ''' cannot open until its ConnectionString is set. A connection without MARS can carry only one
    ''' open SqlDataReader at a time, so a connection stays tied up while a reader on it is open.
    ''' </summary>
    Private cnnBDCxc As New SqlConnection
    Private cnnBDCli2 As New SqlConnection
    Private cnnBDCdx As New SqlConnection
    Private cnnBDCxcCdx As New SqlConnection
    Private cnnBDOpe As New SqlConnection
    Private cnnBDCxcSal As New SqlConnection
    Private cnnBDCxcFec As New SqlConnection
    Private cnnBDOpeCli As New SqlConnection
    Private cnnBDOpeGpo As New SqlConnection
    Private cnnBDCxcInfAnu As New SqlConnection
    Private cnnBDSum As New SqlConnection

    ''' <summary>
    ''' The command objects exist from construction, but each needs a Connection and CommandText
    ''' before it can execute.
    ''' </summary>
    Private cmdSum As New SqlCommand
    Private strSum As String
    Private cmdDatos As New SqlCommand
    Private strDatos As String

    ''' <summary>
    ''' A DataView created with New has no Table, and it exposes no rows until a Table is assigned
    ''' to it.
    ''' </summary>
    Private dapDoc As New SqlDataAdapter
    Private dasDoc As New DataSet
    Private cmdDoc As New SqlCommand
    Private strDoc As String
    Private davDoc As New DataView
    Private datDoc As New DataTable

    Private dapInfAnu As New SqlDataAdapter
    Private dasInfAnu As New DataSet
    Private cmdInfAnu As New SqlCommand
    Private strInfAnu As String
    Private davInfAnu As New DataView
    Private datInfAnu As New DataTable

    Private dapGpo As New SqlDataAdapter
    Private cmdGpo As New SqlCommand
    ''' <summary>
    ''' darGpo has no New, so it stays Nothing until an ExecuteReader result is stored in it.
    ''' Closing it frees its connection for another reader.
    ''' </summary>
    Private darGpo As SqlDataReader
    Private dasGpo As New DataSet
    Private strGpo As String

    Private dapCli As New SqlDataAdapter
    Private cmdCli As New SqlCommand
    Private davCli As New DataView
    ''' <summary>
    ''' darCli and darCli2, like darGpo, stay Nothing until a reader is stored in them.
    ''' </summary>
    Private darCli As SqlDataReader
    Private dasCli As New DataSet
    Private datCli As New DataTable
    Private strCli As String

    Private dapCli2 As New SqlDataAdapter
    Private cmdCli2 As New SqlCommand
    Private davCli2 As New DataView
    Private darCli2 As SqlDataReader
    Private dasCli2 As New DataSet
    Private datCli2 As New DataTable
    Private strCli2 As String

    Private dapFec As New SqlDataAdapter
    Private dasFec As New DataSet
    Private cmdFec As New SqlCommand
    Private strFec As String
    Private davFec As New DataView
    Private datFec As New DataTable

    Private cmdCdx As New SqlCommand
    Private davCdx As New DataView
    Private dapCdx As New SqlDataAdapter
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String
    ''' <summary>
    ''' darCdx follows the same rule as the other reader fields: it is Nothing until assigned and
    ''' holds its connection while open.
    ''' </summary>
    Private darCdx As SqlDataReader

    Private claRegSeg As New claseRegistraSeguridad
    ''' <summary>
    ''' These String fields start as Nothing. The VB &amp; operator treats Nothing as an empty
    ''' string, so concatenating an unset filter adds no text.
    ''' </summary>
    Dim strFiltro As String
    Dim strFilNombre, strFilCli, strFilSal, strClave As String
    Dim strNomCli As String
    Dim strFilFecha As String
    Dim strMsg As String
    Dim strFilSta As String
    Dim strFilGpoCorp As String

    ''' <summary>
    ''' Decimal fields start at 0 and keep their values between handlers. Any total built by adding
    ''' onto one of them must be reset to 0 before it is summed again, or the old amount carries
    ''' over.
    ''' </summary>
    Dim decCar As Decimal, decAbo As Decimal, decSal As Decimal
    Dim decLim As Decimal, decDis As Decimal
    Dim decTotDeb As Decimal, decTotHab As Decimal, decTotSal As Decimal
    Dim decSalTot As Decimal, decVencTot As Decimal
    Dim decPor As Decimal
    Dim intDias As Integer
    ''' <summary>
    ''' intI and intJ are shared by every method of the form. A loop that calls another method using
    ''' the same counter would have its position changed underneath it.
    ''' </summary>
    Dim intI As Integer, intJ As Integer
    Dim intMax As Integer
    Dim intTotCli As Integer, intCli As Integer
    ''' <summary>
    ''' These Boolean flags start as False and keep whatever value was last stored in them, across
    ''' calls.
    ''' </summary>
    Dim bolExisteCli As Boolean, bLoad As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolErr As Boolean

    Dim bolVer As Boolean

    ''' <summary>
    ''' Like the other String fields, these start as Nothing rather than an empty string.
    ''' </summary>
    Dim strFecha1 As String, strFecha2 As String, strSta As String
    Dim strFilFechaVen As String, strFilGpo As String
    Dim strFechaG, strNomGpo As String
    Dim decCarA As Decimal, decAboA As Decimal
    Dim decNotCre As Decimal
    Dim decTotCar As Decimal, decTotAbo As Decimal, decSaldo As Decimal
    Dim strNomGpoCorp As String, strGpoCorp As String
    Dim strNomCom As String
    Dim strCveCli As String, strDes As String
    Dim strCveDoc As String
    Dim strCveX As String, strRefA As String
    ''' <summary>
    ''' Date fields start at Date.MinValue, not the current date, until they are assigned.
    ''' </summary>
    Dim datFecVen As Date, datToday As Date
    Dim Respuesta As Object
    ''' <summary>
    ''' dr1 and dr2 are Nothing until a row is stored in them. Reading a column through either one
    ''' before then raises a NullReferenceException.
    ''' </summary>
    Dim dr1 As DataRow, dr2 As DataRow
    Dim datFecha As Date
#End Region


End Class
End Namespace
