' Declares the class-level state of a Windows Forms form: its controls, context menus and
' data-grid column objects, plus many ADO.NET connections, commands, adapters, readers, datasets
' and views, alongside string, integer, decimal, date and boolean fields. Every member is a field
' of the form instance, so all methods of the class share the same values, and those values
' persist between calls until reassigned. The data objects are grouped by a shared suffix, for
' example dapAlm, cmdAlm, darAlm, dasAlm and strAlm, so each suffix marks a set of the same
' ADO.NET types. Option Strict Off permits late binding, implicit narrowing conversions and the
' untyped Respuesta field.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports WelnoNo.dllFacCxc


Namespace WelnoNo
Partial Public Class frmCxc_Movimientos
    Inherits System.Windows.Forms.Form
#Region "Declaracion de Variables de la clase"

    ''' <summary>
    ''' Components added to an IContainer can be disposed together by disposing the container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A class-level Dim is Private, so this field and the other Dim fields below are visible only
    ''' inside the class, unlike the Friend controls, which any code in the assembly can reach.
    ''' </summary>
    Dim WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Dim WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods attach to this control's events through Handles clauses, and
    ''' assigning a new object to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' ContextMenu and MenuItem are the older Windows Forms menu types, so their items raise Click
    ''' events, not the ToolStrip events.
    ''' </summary>
    Friend WithEvents cmnuIva As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConIva As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltIva As System.Windows.Forms.MenuItem
    Friend WithEvents lblDom As System.Windows.Forms.Label
    Friend WithEvents lblCiu As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmnuCom As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCom As System.Windows.Forms.MenuItem
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    ''' <summary>
    ''' The form holds four sets of five columns of this type: Cuenta to Haber, Cta to Hab, CtaP to
    ''' HabP and CtaC to HaberC, each set having an account, a description, a concept, a debit and a
    ''' credit column.
    ''' </summary>
    Private WithEvents Cuenta As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Descripcion As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Concepto As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Debe As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Haber As WelnoNo.DataGridTextBoxColumnNoActiveCell
    ''' <summary>
    ''' A DataGrid draws its columns from the GridColumnStyles of the DataGridTableStyle whose
    ''' MappingName matches the bound table's name.
    ''' </summary>
    Friend WithEvents grdCdx2 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' Seven columns of the same custom type, from Insumo to Iva, form one more column set,
    ''' separate from the debit and credit sets.
    ''' </summary>
    Private WithEvents Insumo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Desc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Can As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Unid As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Unit As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Ext As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Iva As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblReg2 As System.Windows.Forms.Label
    Friend WithEvents lblHaber As System.Windows.Forms.Label
    Friend WithEvents lblDebe As System.Windows.Forms.Label
    Friend WithEvents fraPoliza As System.Windows.Forms.GroupBox
    Friend WithEvents fraPoliza2 As System.Windows.Forms.GroupBox
    Friend WithEvents mnuConFacDet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConFacRes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuModFacCom As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTip As System.Windows.Forms.TextBox
    Friend WithEvents lblNat As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents dtpVen As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDias As System.Windows.Forms.TextBox
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents gb3 As System.Windows.Forms.GroupBox
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Private WithEvents Cta As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Descrip As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Concep As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Deb As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents Hab As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmnuTip As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConTip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltTip As System.Windows.Forms.MenuItem
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmnuDoc As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConDoc As System.Windows.Forms.MenuItem
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbNum As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Private WithEvents CtaP As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents DescP As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents ConcP As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents DebP As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents HabP As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents CtaC As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents DescripC As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents ConcepC As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents DebeC As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Private WithEvents HaberC As WelnoNo.DataGridTextBoxColumnNoActiveCell

    '---------------------- Area de Declaración --------------------'
    Dim claExhibeLogo As claseExhibeLogo

    ''' <summary>
    ''' Fourteen separate connection fields are declared. A SqlConnection without multiple active
    ''' result sets allows only one open SqlDataReader at a time, so separate connections are what
    ''' let readers on different ones stay open together.
    ''' </summary>
    Dim cnnBDOpe As SqlConnection
    Dim cnnBDCxc As SqlConnection
    Dim cnnBDOpeCli As SqlConnection
    Dim cnnBDCxcTip As SqlConnection
    Dim cnnBDCxcNat As SqlConnection
    Dim cnnBDCxcDoc As SqlConnection
    Dim cnnBDOpeCiu As SqlConnection
    Dim cnnBDOpeCdx As SqlConnection
    Dim cnnBDCxcCdx As SqlConnection
    Dim cnnBDCxcAnt As SqlConnection
    Dim cnnBDCnt As SqlConnection
    Dim cnnBDCntCdx As SqlConnection
    Dim cnnBDCntImporte As SqlConnection
    Dim cnnBDCntfolio As SqlConnection

    Dim claImpTxt As claseImporteAtexto
    Dim claRegSeg As claseRegistraSeguridad

    ''' <summary>
    ''' A SqlDataReader field keeps its connection busy until the reader is closed, so a reader left
    ''' open here blocks the next command on the same connection.
    ''' </summary>
    Dim dapCnt As SqlDataAdapter
    Dim darCnt As SqlDataReader
    Dim cmdCnt As SqlCommand

    Dim dapAlm As SqlDataAdapter
    Dim cmdAlm As SqlCommand
    Dim darAlm As SqlDataReader
    Dim dasAlm As DataSet
    Dim strAlm As String

    ''' <summary>
    ''' A DataView filters and sorts a DataTable without copying its rows, so edits made through the
    ''' view change the underlying table.
    ''' </summary>
    Dim davCdx As DataView
    Dim dapCdx As SqlDataAdapter
    Dim dasCdx As DataSet
    Dim datCdx As DataTable
    Dim strCdx As String

    Dim cmdImporte As SqlCommand
    Dim dapImporte As SqlDataAdapter
    Dim darImporte As SqlDataReader
    Dim dasImporte As DataSet
    Dim davImporte As DataView
    Dim datImporte As DataTable
    Dim strImporte As String

    ''' <summary>
    ''' This second set has a view, adapter, dataset and text but no DataTable field, unlike the
    ''' first and third sets.
    ''' </summary>
    Dim davCdx2 As DataView
    Dim dapCdx2 As SqlDataAdapter
    Dim dasCdx2 As DataSet
    Dim strCdx2 As String

    Dim davCdx3 As DataView
    Dim dapCdx3 As SqlDataAdapter
    Dim dasCdx3 As DataSet
    Dim datCdx3 As DataTable
    Dim strCdx3 As String

    ''' <summary>
    ''' This view is declared by itself, with no adapter or dataset paired to it.
    ''' </summary>
    Dim davCdxIns As DataView

    Dim dapDoc As SqlDataAdapter
    Dim cmdDoc As SqlCommand
    Dim darDoc As SqlDataReader
    Dim strDoc As String

    Dim dapCiudades As SqlDataAdapter
    Dim darCiudades As SqlDataReader
    Dim cmdCiudades As SqlCommand
    Dim strCiudades As String

    ''' <summary>
    ''' A string and a command are paired here with no adapter or reader.
    ''' </summary>
    Dim strDatos As String
    Dim cmdDatos As SqlCommand

    Dim dapBan As SqlDataAdapter
    Dim cmdBan As SqlCommand
    Dim darBan As SqlDataReader
    Dim dasBan As DataSet
    Dim strBan As String

    Dim dapTipPol As SqlDataAdapter
    Dim cmdTipPol As SqlCommand
    Dim darTipPol As SqlDataReader
    Dim dasTipPol As DataSet
    Dim strTipPol As String

    Dim dapCli As SqlDataAdapter
    Dim cmdCli As SqlCommand
    Dim darCli As SqlDataReader
    Dim dasCli As DataSet
    Dim strCli As String

    Dim dapNat As SqlDataAdapter
    Dim cmdNat As SqlCommand
    Dim darNat As SqlDataReader
    Dim dasNat As DataSet
    Dim strNat As String

    Dim dapTip As SqlDataAdapter
    Dim cmdTip As SqlCommand
    Dim darTip As SqlDataReader
    Dim dasTip As DataSet
    Dim strTip As String

    Dim dapCuenta As SqlDataAdapter
    Dim cmdCuenta As SqlCommand
    Dim darCuenta As SqlDataReader
    Dim strCuenta As String

    Dim dapPol As SqlDataAdapter
    Dim strPol As String

    ''' <summary>
    ''' A DataRow field holds a reference to a row that stays tied to its table, so changes made
    ''' through it show up in that table.
    ''' </summary>
    Dim dr1 As DataRow
    Dim strNatu As String
    Dim strDes As String
    Dim strUni As String
    Dim strTemporal As String
    Dim strCiu As String
    Dim strClave As String
    Dim strNum As String
    Dim strClaveIns As String
    Dim strTiv As String
    ''' <summary>
    ''' In VB.NET the As clause applies to every name in the list, so both strFechaG and strFechaG2
    ''' are String, and the same holds for the other comma lists below.
    ''' </summary>
    Dim strFechaG, strFechaG2 As String

    Dim strCtaAlm, strNomCtaAlm As String
    Dim strCtaIva As String
    ''' <summary>
    ''' All six names on this line are typed String by the single As clause.
    ''' </summary>
    Dim strCtaCli, strCtaCli2, strNomAlm, strNomIva, strNomCli, strNomCli2 As String

    Dim strPrm As String
    Dim strCta, strNom, strRef, strCon As String

    Dim staCnx As String

    Dim strClavePol As String
    Dim strFecD As String
    Dim strFiltro As String

    Dim strClaveCnt As String

    Dim strIncFolio As String
    ''' <summary>
    ''' The array is declared without bounds, so it stays Nothing until code assigns or ReDims it,
    ''' and indexing it earlier raises NullReferenceException.
    ''' </summary>
    Dim MsgErr() As String
    Dim strCtaContabTip As String
    Dim strNomCtaContabTip As String
    Dim strCtaCompTip As String
    Dim strNomCtaCompTip As String

    Dim strPolX As String

    ''' <summary>
    ''' Integer fields start at 0. Integer arithmetic in VB is overflow-checked by default, so a
    ''' result beyond the 32-bit range raises OverflowException unless the project turns the checks
    ''' off.
    ''' </summary>
    Dim intMensaje As Integer
    Dim intI As Integer
    Dim intJ As Integer
    Dim intReg As Integer
    Dim intDoc As Integer
    Dim intDias As Integer
    Dim intLoad As Integer
    Dim intCli As Integer

    ''' <summary>
    ''' Decimal fields start at 0 and use base-10 arithmetic, so an amount such as 0.1 plus 0.2 sums
    ''' to exactly 0.3, with none of the binary rounding that Double shows.
    ''' </summary>
    Dim decPiv As Decimal
    Dim decCan As Decimal
    Dim decUni As Decimal
    Dim decExt As Decimal
    Dim decTotIva As Decimal
    Dim decTotTot As Decimal
    Dim decIvaIns As Decimal
    Dim decLimCre As Decimal
    Dim decImp As Decimal
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decSal As Decimal
    Dim decLim As Decimal
    Dim decDis As Decimal
    Dim decSaldo As Decimal
    Dim decVta As Decimal
    Dim decIva As Decimal
    Dim decPiva As Decimal
    Dim decTotFac As Decimal
    Dim decDeb As Decimal
    Dim decHab As Decimal
    Dim decDebe As Decimal
    Dim decHaber As Decimal
    Dim decDif As Decimal
    Dim decCgo As Decimal
    Dim decTca As Decimal
    Dim decImpX As Decimal
    Dim decIvaX As Decimal
    Dim decTotIvaX As Decimal

    ''' <summary>
    ''' Boolean fields start as False, so each flag reads False until code sets it.
    ''' </summary>
    Dim bolExisteDoc As Boolean
    Dim bolNuevoCdx As Boolean
    Dim bolError As Boolean
    Dim bolExisteCli As Boolean
    Dim bolExisteCiu As Boolean
    Dim bolExisteNat As Boolean
    Dim bolExisteCnt As Boolean
    Dim bolExisteRegistro As Boolean
    Dim bolExisteTip As Boolean
    Dim bolExisteBan As Boolean
    Dim bolExisteTipPol As Boolean
    Dim bolErrorPol As Boolean
    Dim bolExisteAlm As Boolean
    Dim bolExisteMovs As Boolean

    Dim decTotDoc As Decimal
    Dim decTotPag As Decimal
    Dim decPivaX As Decimal
    Dim decImpDlls As Decimal
    Dim decTc As Decimal
    Dim strNatX As String
    Dim strCtaCompCh As String
    Dim strCtaComp As String
    Dim strMesAnt As String
    Dim strMetPag As String
    Dim strNalExt As String
    ''' <summary>
    ''' With no As clause this field is Object. Only Option Strict Off allows the missing type, and
    ''' any value assigned to it is stored as Object, with value types boxed.
    ''' </summary>
    Dim Respuesta

    Dim strCtaContab As String
    Dim strMon As String
    Dim strPf As String
    Dim strCveCli As String
    Dim strCveTip As String
    Dim strDescPol As String
    Dim strUuid As String
    Dim strRfc As String
    ''' <summary>
    ''' Image implements IDisposable, so replacing the object in this field without disposing the
    ''' old one leaves its resources to the garbage collector.
    ''' </summary>
    Dim imgLogo As Image

    Dim cmdFolio As SqlCommand
    Dim strFolio As String
    Dim intFolio As Integer
    Dim intFolioCheque As Integer

    Dim strTipoMov As String
    Dim intAut As Integer
    Dim intMaxOpc As Integer
    ''' <summary>
    ''' Like MsgErr, this MenuItem array is Nothing until it is assigned or ReDimmed.
    ''' </summary>
    Dim ctrlMenu() As MenuItem

    ''' <summary>
    ''' A Date field starts at Date.MinValue, not at the current date, until code assigns it.
    ''' </summary>
    Dim modfecHoy As Date
    Dim bolImp As Boolean
    Dim bolStaImp As Boolean

    Dim intAno As Integer
    Dim strBDCnt1 As String
    Dim strBDCnt2 As String
    Dim strcnnBDCnt1 As String
    Dim strCnnBDCnt2 As String

    ''' <summary>
    ''' Both strImp and strFac are String.
    ''' </summary>
    Dim strImp, strFac As String
    Dim bolCnxBDCntAnt1 As Boolean
    Dim bolCnxBDCntAnt2 As Boolean
    Dim bolSta As Boolean

    Dim datAnoDoc As Date
    Dim strAnoDoc As String

    Dim decIvaPol As Decimal

    ''' <summary>
    ''' This is the only field here with an initializer. Field initializers run when the form
    ''' instance is constructed, so the value is set before any method of the form can read it.
    ''' </summary>
    Dim strDirZalvirio As String = "\Sistemas SIERRA"
#End Region


End Class

End Namespace
