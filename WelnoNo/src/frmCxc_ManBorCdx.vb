' Declares the controls and form-level state of a Windows Forms form that works against SQL Server
' through ADO.NET. The constructor runs the designer's InitializeComponent, and Dispose releases
' the designer's component container. Every field below the designer region is an instance field,
' so all methods of this form share the same connections, commands, adapters, readers, data sets,
' views, filter strings, running totals and flags. Fields are grouped by suffix (Pag, Pol, Cdx2,
' Doc, Cli, Fec, Cdx): each group bundles the ADO.NET objects for one query path.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ManBorCdx
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Visual Basic runs the field initializers that use New right after MyBase.New returns, so
    ''' every connection, adapter, command, DataSet, DataView and helper object below already exists
    ''' when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container may not have been created, so it is checked for Nothing before Dispose
            ' to avoid a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method declared with a Handles clause on these fields receive their
    ''' events; assigning a new instance to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' Grid columns use the custom WelnoNo column type rather than the standard
    ''' DataGridTextBoxColumn; each one belongs to a table style of the grid it is bound to.
    ''' </summary>
    Friend WithEvents Clave As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents Doc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Imp As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Num As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents Abo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sals As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents fraDiasRot As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents Venc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Des As WelnoNo.DataGridTextBoxColumnNoActiveCell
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
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbRep As System.Windows.Forms.ComboBox
    Friend WithEvents gbOrd As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radNum As System.Windows.Forms.RadioButton
    Friend WithEvents radNom As System.Windows.Forms.RadioButton
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox
    Friend WithEvents gbRep As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents fraDoc As System.Windows.Forms.GroupBox
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents cmnuDoc As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConDoc As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRec As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCarX As System.Windows.Forms.TextBox
    Friend WithEvents dtpFecX As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVenX As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDesX As System.Windows.Forms.TextBox
    Friend WithEvents txtAboX As System.Windows.Forms.TextBox
    Friend WithEvents lblDocX As System.Windows.Forms.Label
    Friend WithEvents lblNumX As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblDiasX As System.Windows.Forms.Label
    Friend WithEvents Pol As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents fraPoliza As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Second grid; its column fields, CtaB through HaberB, are declared further down and use the
    ''' unqualified column type.
    ''' </summary>
    Friend WithEvents grdCdx2 As System.Windows.Forms.DataGrid
    Friend WithEvents fraPoliza2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblReg2 As System.Windows.Forms.Label
    Friend WithEvents lblHaber As System.Windows.Forms.Label
    Friend WithEvents lblDebe As System.Windows.Forms.Label
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents lblPoliza As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' The unqualified type name resolves to the same WelnoNo column type used above, because this
    ''' class is declared inside Namespace WelnoNo.
    ''' </summary>
    Friend WithEvents CtaB As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DescB As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ConcB As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DebeB As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LimpiaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents panCnt As System.Windows.Forms.Panel
    Friend WithEvents lblBDCnt As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents HaberB As DataGridTextBoxColumnNoActiveCell
#End Region

    ''' <summary>
    ''' Helper object created once with the form and kept for its whole lifetime.
    ''' </summary>
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Eight separate connections are created here without a connection string. Each must be given
    ''' one before Open is called, otherwise Open throws InvalidOperationException.
    ''' </summary>
    Dim cnnBDCxc As New System.Data.SqlClient.SqlConnection
    Dim cnnBDCxcPag As New System.Data.SqlClient.SqlConnection
    Dim cnnBDCnt As New System.Data.SqlClient.SqlConnection
    Dim cnnBDCxcPol As New System.Data.SqlClient.SqlConnection
    Dim cnnBDCntPol As New System.Data.SqlClient.SqlConnection
    Dim cnnBDCxcFec As New System.Data.SqlClient.SqlConnection
    Dim cnnBDCxcDoc As New System.Data.SqlClient.SqlConnection
    Dim cnnBDOpeCli As New System.Data.SqlClient.SqlConnection
    Dim claImpTxt As New claseImporteAtexto
    ''' <summary>
    ''' The command and SQL text fields are reused by assignment, so each query overwrites the
    ''' previous text stored in the same field.
    ''' </summary>
    Dim cmdDatos As New SqlCommand
    Dim strDatos As String
    Dim dapCnt As New SqlDataAdapter
    ''' <summary>
    ''' Reader fields have no New and stay Nothing until ExecuteReader assigns them. By default a
    ''' SqlConnection allows only one open reader, so a reader must be closed before another command
    ''' runs on the same connection.
    ''' </summary>
    Dim darCnt As SqlDataReader
    Dim cmdCnt As New SqlCommand
    Dim dapPag As New SqlDataAdapter
    Dim cmdPag As New SqlCommand
    Dim darPag As SqlDataReader
    ''' <summary>
    ''' Filling this DataSet again without clearing it adds rows to the tables already in it, so
    ''' repeated queries can accumulate rows.
    ''' </summary>
    Dim dasPag As New DataSet
    Dim strPag As String

    Dim dapPol As New SqlDataAdapter
    Dim cmdPol As New SqlCommand
    Dim darPol As SqlDataReader
    Dim strPol As String

    ''' <summary>
    ''' Cdx2 group: a DataView, adapter, DataSet, DataTable, SQL string, command and reader for one
    ''' query path. The view has no table until its Table property is set, and it sorts or filters
    ''' that table without copying it.
    ''' </summary>
    Dim davCdx2 As New DataView
    Dim dapCdx2 As New SqlDataAdapter
    Dim dasCdx2 As New DataSet
    Dim datCdx2 As New DataTable
    Dim strCdx2 As String
    Dim cmdCdx2 As New SqlCommand
    Dim darCdx2 As SqlDataReader

    ''' <summary>
    ''' Doc group, which has the same shape as Cdx2. Its view and table are separate objects from
    ''' the Cdx2 ones, so filtering one leaves the other unchanged.
    ''' </summary>
    Dim dapDoc As New SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim strDoc As String
    Dim davDoc As New DataView
    Dim datDoc As New DataTable
    Dim darDoc As SqlDataReader
    ''' <summary>
    ''' Cli group has no DataView or DataTable; results are read through the reader or the DataSet.
    ''' </summary>
    Dim dapCli As New SqlDataAdapter
    Dim cmdCli As New SqlCommand
    Dim darCli As SqlDataReader
    Dim dasCli As New DataSet
    Dim strCli As String
    Dim dapFec As New SqlDataAdapter
    Dim dasFec As New DataSet
    Dim cmdFec As New SqlCommand
    Dim strFec As String
    Dim davFec As New DataView
    Dim datFec As New DataTable
    ''' <summary>
    ''' Cdx group has no command or reader field, so this path can only be used through the adapter.
    ''' </summary>
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String

    'Para manejar el registro de accesos de seguridad
    Dim claRegSeg As New claseRegistraSeguridad


    'Varibles a nivel de formulario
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
    ''' Decimal totals start at 0 and keep their last value between calls until code resets them.
    ''' Accumulating into them twice without a reset doubles the figures, for example 100 + 100 =
    ''' 200.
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
    Dim decDebe As Decimal
    Dim decHaber As Decimal
    ''' <summary>
    ''' Integer counters and keys start at 0 and are shared by every method, so a loop that uses
    ''' intI changes it for any other code that reads it.
    ''' </summary>
    Dim intDias As Integer
    Dim intI As Integer
    Dim intClave As Integer
    Dim intReg As Integer
    ''' <summary>
    ''' Boolean flags start as False; bLoad, like the other flags, holds its value for the life of
    ''' the form.
    ''' </summary>
    Dim bolExisteCli As Boolean
    Dim bLoad As Boolean
    Dim bolExisteDoc As Boolean
    Dim bolNuevoCdx As Boolean

    'La siguiente variable se usa para saber si hay que asignar
    'el conteo de registros del grid
    Dim bolExisteRegistro As Boolean

    'La siguiente variable se utiliza para saber, si hay que búscar
    'pagos cuando existe algún registro en el grid asociado
    Dim bolPagos As Boolean

    'La siguientes dos variables se declaran para evaluar fechas
    Dim strFecha1 As String
    ''' <summary>
    ''' Kept as String rather than Date, so comparing two of these compares text character by
    ''' character rather than by calendar order.
    ''' </summary>
    Dim strFecha2 As String

    'La siguientes tres se declaran para evaluar e imprimir FECHAS
    Dim strFechaG As String
    Dim strFechaG2 As String
    Dim strNumCli As String

    Dim strClavePol As String
    Dim staCnx As String


    'La siguiente variable se utiliza para saber que tipo de movimiento hay en la póliza
    Dim strTipMov As String
    Dim strBanco As String
    ''' <summary>
    ''' Only string field with an initial value. Stored as String, the leading zeros of "0001"
    ''' survive; an Integer would hold 1.
    ''' </summary>
    Dim strClaveCnt As String = "0001"
    Dim strPrm As String
    Dim strNatu As String

    'Se utiliza en el ítem del menú para mostrar el menú contextual cuando el cursor
    'Está parado en el text principal, para el nombre del cliente
    Dim intCRI As Integer

    'Para guardar la clave del año
    Dim intAno As Integer

    ''' <summary>
    ''' Declared As Object, so it can hold a value of any type, and members called on it are
    ''' resolved at run time.
    ''' </summary>
    Dim Respuesta As Object

    ''' <summary>
    ''' Row references stay Nothing until assigned; reading a column through one before that throws
    ''' NullReferenceException.
    ''' </summary>
    Dim dr1 As DataRow
    Dim dr2 As DataRow

    'Fechas
    Dim datFecX As Date
    ''' <summary>
    ''' Date fields default to Date.MinValue until assigned, so a comparison against an unassigned
    ''' one treats it as earlier than any real date.
    ''' </summary>
    Dim datFecha1 As Date
    Dim datFecha2 As Date
    Dim datFecha3 As Date
    Dim datFecVen As Date
    ''' <summary>
    ''' Holds whatever value code stores in it; it is not refreshed automatically, so it keeps that
    ''' value even after the clock passes midnight.
    ''' </summary>
    Dim datToday As Date

End Class
End Namespace
