Option Strict On
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.xml
Imports System.Convert
Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form
    'MANEJA EL  AGREGAR, ELIMINAR ACTUALIZAR INFORMACION EN EL CATALOGO

    Dim claExhibeLogo As New claseExhibeLogo()
    '/////////////////////////////////////////////
    '/////////// CONEXIONES A LAS BD /////////////
    '/////////////////////////////////////////////
    Dim cnnBDCnt As New System.Data.SqlClient.SqlConnection    'para catalogo de cuentas contables 
    ''' <summary>
    ''' A SqlConnection serves only one open SqlDataReader at a time unless MARS is enabled, so
    ''' readers that must stay open together each need their own connection.
    ''' </summary>
    Dim cnnBDCntSat As New System.Data.SqlClient.SqlConnection    'para catalogo de tipos de bancos del sat
    '-----------------------------------------------------------------------
    '/////////////////////////////////////////////
    '///////////     SELECT'S     /////////////////
    '/////////////////////////////////////////////
    Dim cnnBDCnt2 As New System.Data.SqlClient.SqlConnection    ' SOLO SE OCUPA PARA
    ' BUSCAR LA  CLAVE SAT AL ENTRAR AL MODO UPDATE
    Dim cnnBDCntTrans As New System.Data.SqlClient.SqlConnection    'Para hacer insert
    Dim cnnBDCntNomCta As New System.Data.SqlClient.SqlConnection() 'Para Buscar el Nombre de la Cuenta Contable
    '-------------------- PARA EL CATALOGO DE TIPOS DE BANCOS DEL SAT--------------------
    Dim dapBanSat As New SqlDataAdapter     'dataadapter bd global-empresa
    Dim cmdBanSat As New SqlCommand         'comando para bd global-empresa
    ''' <summary>
    ''' No New here: SqlDataReader has no public constructor and is only obtained from
    ''' ExecuteReader, so it stays Nothing until a query runs.
    ''' </summary>
    Dim darBanSat As SqlDataReader          'datareader para bd global-empresa
    ''' <summary>
    ''' DataAdapter.Fill appends rows to an existing table. Refilling this field-level DataSet
    ''' without clearing it, or without a primary key, leaves duplicate rows.
    ''' </summary>
    Dim dasBanSat As New DataSet            'Dataset para bd global-empresa
    Dim strBanSat As String                 'String que contiene la consulta
    '-----------------------------------------------------------------------
    Dim dapBan As New SqlDataAdapter        'dataadapter para catalogo de bancos
    Dim cmdBan As New SqlCommand            'comando para catalogo de bancos
    Dim darBan As SqlDataReader             'datareader catalogo de bancos
    ''' <summary>
    ''' Same rule as the SAT dataset: clear it before filling it again.
    ''' </summary>
    Dim dasBan As New DataSet               'dataset para  catalogo de bancos
    Dim strBan As String                    'String que contiene la consulta
    '------ PARA EL NOMBRE DE LA CUENTA CONTABLE SACADA DEL MAYOR--------------
    Dim cmdNomCta As New SqlCommand        'para apoyar al codigo de control del mayor_133
    Dim strNomCta As String                 'consulta para apoyar al codigo de contro mayor_133
    Dim strCtaM123 As String                ' CUENTA M123
    '----------------------------------------------

    Dim dapCuenta As New SqlDataAdapter
    Dim cmdCuenta As New SqlCommand
    Dim darCuenta As SqlDataReader
    Dim strCuenta As String

    Dim dapNivInf As New SqlDataAdapter
    Dim cmdNivInf As New SqlCommand
    Dim darNivInf As SqlDataReader

    Dim strNivInf As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand

    Dim imgLogo As Image        'para guardar el logo del banco en la BD
    Dim bolError As Boolean     'Indica si se genero algun error al salvar la info del banco
    Dim bolExisteBanSat As Boolean
    Dim bolExisteBan As Boolean
    Dim strCtaContab As String  'para guardar la cuenta contable asignada al banco
    Dim strCtaComp As String  'para guardar la cuenta de compensacion asignada al banco
    Dim strCtaContabAnt As String
    Dim strCtaContabX As String
    Dim intMensaje As Integer
    Dim intDig As Integer
    ''' <summary>
    ''' Declared Object, so under Option Strict On every comparison or arithmetic with it needs an
    ''' explicit conversion.
    ''' </summary>
    Dim Respuesta As Object
    Dim strTemporal As String
    Dim strMon As String
    ''' <summary>
    ''' VB sizes arrays by upper bound, so this holds 11 entries, indices 0 to 10.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim intI As Integer
    Dim intJ As Integer
    Dim strDesc As String
    Dim strClave As String
    Dim strLogo As String
    Dim strCveSatBan As String
    Dim strNalExt As String
    Dim bolExisteNivInf As Boolean
    Dim bolExisteCnt As Boolean
    Dim intFolio As Integer = 8
    Dim strCheque As String
    Dim strPF As String
    ''' <summary>
    ''' Each fragment starts with a backslash, so it is concatenated onto a base path that has no
    ''' trailing one. Path.Combine would discard the base, because a second argument starting with a
    ''' separator counts as rooted.
    ''' </summary>
    Dim strDirZalvirio As String = "\Sistemas SIERRA"
    Dim strDirChp As String = "\Cheques Póliza\Reps"
    Dim strDirLog As String = "\Cheques Póliza\Logos"

    Dim claRegSeg As New claseRegistraSeguridad
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers above run before this body, so objects created there exist before any
    ''' control does. Controls are usable only after InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no component. Managed parts are
        ' released only when disposing is True, never from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form releases its child controls and window handle.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnCatCen As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuConCatCen As System.Windows.Forms.MenuItem
    Friend WithEvents txtBan As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblSub3 As System.Windows.Forms.Label
    Friend WithEvents lblSub2 As System.Windows.Forms.Label
    Friend WithEvents lblSub1 As System.Windows.Forms.Label
    Friend WithEvents lblMayor As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSub3x As System.Windows.Forms.Label
    Friend WithEvents lblSub2x As System.Windows.Forms.Label
    Friend WithEvents lblSub1x As System.Windows.Forms.Label
    Friend WithEvents lblMayorx As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNom As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtSuc As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCtaBan As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtFol As ControlTextBoxEntero.clase_TextBoxEntero

#End Region
End Class
End Namespace
