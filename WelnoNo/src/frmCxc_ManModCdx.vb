' A Windows Forms form that keeps its controls and all of its data-access state as class-level
' fields, so every handler in the class shares one set of connections, commands, readers, datasets
' and scratch variables. The designer region declares a document grid and its text-box columns, a
' name text box with its label, group boxes and a tooltip. Below it sit one SqlConnection per data
' source, matching command, adapter, reader, DataSet and DataView fields for each table, and the
' filter strings, decimal totals, flags and dates that the form's logic reads and overwrites
' across calls.
Namespace WelnoNo
Partial Public Class frmCxc_ManModCdx
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' The WithEvents control fields below start as Nothing, so any code that touches them must run
    ''' after the InitializeComponent call in this constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False when this runs from finalization, and components stays
        ' Nothing when no component was added to it, so both checks are needed to avoid a null
        ' reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every path, whether or not components were released above.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    ''' <summary>
    ''' As a WithEvents field, grdDoc can have handlers bound with Handles clauses, and those
    ''' bindings follow the field when the grid instance is reassigned.
    ''' </summary>
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents Doc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Imp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Num As DataGridTextBoxColumnNoActiveCell
#End Region
    Dim claExhibeLogo As New claseExhibeLogo
    '------ Para Conecciones a las Bases de Datos
    Dim cnnBDCxc As New SqlClient.SqlConnection
    ''' <summary>
    ''' Each connection is a separate instance because, by default, a SqlConnection allows only one
    ''' open SqlDataReader at a time, so a reader must be closed before its connection runs another
    ''' command.
    ''' </summary>
    Dim cnnBDCnt As New SqlClient.SqlConnection
    Dim cnnBDCxcPol As New SqlClient.SqlConnection
    Dim cnnBDCxcFec As New SqlClient.SqlConnection
    Dim cnnBDCxcDoc As New SqlClient.SqlConnection
    Dim cnnBDCxcTip As New SqlClient.SqlConnection
    Dim cnnBDCxcNat As New SqlClient.SqlConnection
    Dim cnnBDOpeCli As New SqlClient.SqlConnection
    Dim cnnBDCntPol As New SqlClient.SqlConnection
    Dim cnnBDCntCdx As New SqlClient.SqlConnection
    Dim claImpTxt As New claseImporteAtexto

    Dim cmdDatos As New SqlClient.SqlCommand
    Dim strDatos As String
    Dim dapCnt As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Reader fields are declared without New and stay Nothing until a command's ExecuteReader
    ''' assigns them, so they must not be read before that.
    ''' </summary>
    Dim darCnt As SqlClient.SqlDataReader
    Dim cmdCnt As New SqlClient.SqlCommand

    Dim dapPol As New SqlClient.SqlDataAdapter
    Dim cmdPol As New SqlClient.SqlCommand
    Dim darPol As SqlClient.SqlDataReader
    Dim strPol As String
    Dim dapTip As New SqlClient.SqlDataAdapter
    Dim cmdTip As New SqlClient.SqlCommand
    Dim darTip As SqlClient.SqlDataReader
    Dim dasTip As New DataSet
    Dim strTip As String
    Dim dapNat As New SqlClient.SqlDataAdapter
    Dim cmdNat As New SqlClient.SqlCommand
    Dim darNat As SqlClient.SqlDataReader
    Dim dasNat As New DataSet
    Dim strNat As String

    ''' <summary>
    ''' Each DataSet, DataTable and DataView trio is a separate set of objects, so filtering one
    ''' view leaves the others unchanged.
    ''' </summary>
    Dim davCdx2 As New DataView
    Dim dapCdx2 As New SqlClient.SqlDataAdapter
    Dim dasCdx2 As New DataSet
    Dim datCdx2 As New DataTable
    Dim cmdCdx2 As New SqlClient.SqlCommand
    Dim strCdx2 As String
    Dim darCdx2 As SqlClient.SqlDataReader

    Dim dapCuenta As New SqlClient.SqlDataAdapter
    Dim cmdCuenta As New SqlClient.SqlCommand
    Dim darCuenta As SqlClient.SqlDataReader
    Dim strCuenta As String
    Dim dapDoc As New SqlClient.SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlClient.SqlCommand
    Dim strDoc As String
    Dim davDoc As New DataView
    Dim datDoc As New DataTable
    Dim darDoc As SqlClient.SqlDataReader

    Dim dapBan As New SqlClient.SqlDataAdapter
    Dim cmdBan As New SqlClient.SqlCommand
    Dim darBan As SqlClient.SqlDataReader
    Dim dasBan As New DataSet
    Dim strBan As String

    Dim dapCli As New SqlClient.SqlDataAdapter
    Dim cmdCli As New SqlClient.SqlCommand
    Dim darCli As SqlClient.SqlDataReader
    Dim dasCli As New DataSet
    Dim strCli As String

    Dim dapFec As New SqlClient.SqlDataAdapter
    Dim dasFec As New DataSet
    Dim cmdFec As New SqlClient.SqlCommand
    Dim strFec As String
    Dim davFec As New DataView
    Dim datFec As New DataTable

    Dim davCdx As New DataView
    Dim dapCdx As New SqlClient.SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    '------ Para Seguridad ------------
    Dim claRegSeg As New claseRegistraSeguridad
    '----------- Variables ---------------
    Dim strFiltro As String
    Dim strFilNombre As String
    Dim strFilCli As String
    Dim strFilSal As String
    Dim strClave As String
    Dim strNomCli As String
    Dim strFilFecha As String
    Dim strMsg As String
    Dim strFilDoc As String

    ''' <summary>
    ''' Decimal fields begin at 0 and keep their last value between calls, so any running total has
    ''' to be reset before it is accumulated again.
    ''' </summary>
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decSal As Decimal
    Dim decLim As Decimal
    Dim decDis As Decimal
    Dim decTotDeb As Decimal
    Dim decTotHab As Decimal
    Dim decTotSal As Decimal
    Dim decCargo As Decimal
    Dim decAbono As Decimal
    Dim intDias As Integer
    Dim intI As Integer

    Dim intClave As Integer
    ''' <summary>
    ''' The trailing space after the procedure name lets argument text be appended directly to form
    ''' the EXEC statement.
    ''' </summary>
    Dim strIncFolio As String = "EXEC dbo.FolioCnt "
    Dim cmdFolio As New SqlClient.SqlCommand
    Dim strFolio As String
    ''' <summary>
    ''' The value is kept as the string "0001" so the leading zeros survive, whereas converting it
    ''' to Integer would give 1.
    ''' </summary>
    Dim strClaveCnt As String = "0001"
    Dim strPrm As String
    Dim intFolio As Integer
    Dim intFolioCheque As Integer
    ''' <summary>
    ''' Boolean fields start as False and keep whatever a previous call left in them.
    ''' </summary>
    Dim bolExisteCli As Boolean
    Dim bLoad As Boolean
    Dim bolExisteDoc As Boolean
    Dim bolNuevoCdx As Boolean
    Dim bolExisteRegistro As Boolean
    Dim bolExisteTip As Boolean
    Dim bolExisteNat As Boolean
    Dim bolExisteBan As Boolean
    Dim bolExisteCnt As Boolean
    Dim strFecha1 As String
    Dim strFecha2 As String
    Dim strFechaG As String
    Dim strFechaG2 As String
    Dim strNumCli As String
    Dim strClavePol As String
    Dim staCnx As String
    Dim strCtaIva As String
    Dim strNomIva As String
    Dim strCon As String
    Dim strRef As String
    Dim strNatu As String
    Dim strCta As String
    Dim strCtaCli As String
    Dim strNom As String
    Dim strCtaContabTip As String
    Dim strNomCtaContabTip As String
    Dim strCtaContab As String
    Dim strNombreBanco As String
    Dim strCuentaBanco As String
    Dim strDes As String
    Dim strTipMov As String
    Dim strCtaCompTip As String
    Dim strNomCtaCompTip As String
    Dim strBanco As String
    Dim strNatX As String

    Dim strCveGpo As String
    Dim strCveGpoX As String
    Dim strCve As String
    Dim decDif As Decimal
    Dim decDeb As Decimal
    Dim decHab As Decimal
    Dim decCgo As Decimal
    Dim decIva As Decimal
    Dim decVta As Decimal

    Dim intCRI As Integer
    Dim intReg As Integer
    Dim intDia As Integer
    Dim intMes As Integer
    Dim UltDia As Integer
    Dim intAno As Integer
    ''' <summary>
    ''' Date fields that are never assigned hold Date.MinValue, January 1 of year 1.
    ''' </summary>
    Dim datFecX As Date
    Dim decDebe As Decimal
    Dim decHaber As Decimal
    ''' <summary>
    ''' With no As clause, this variable is typed Object, so values stored in it are boxed and
    ''' late-bound.
    ''' </summary>
    Dim Respuesta
    ''' <summary>
    ''' In VB.NET, a single As clause applies to every name in the list, so both dr1 and dr2 are
    ''' DataRow.
    ''' </summary>
    Dim dr1, dr2 As DataRow

    Dim datFecha1 As Date
    Dim datFecha2 As Date
    Dim datFecha3 As Date
    Dim datFecVen As Date
    Dim datToday As Date

End Class
End Namespace
