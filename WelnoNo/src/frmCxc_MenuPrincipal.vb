Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports ControlTextBoxString
Imports ControlTextBoxDecimal

Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form
#Region " Declaraciones para SQl "
    'De Forma Local
    Private frmMsgConecSql As frmCxc_MsgConecSql
    'Las declaraciones de Licencia
    Dim claExhibeLogo As claseExhibeLogo
    ''' <summary>
    ''' Dim at class level declares a Private field, so these lines have the same access as the
    ''' Private declarations around them.
    ''' </summary>
    Dim claLicMacAdr As claseMacAdr
    Dim claLicMacAdrVista As claseMacAdrVista
    Dim claLeerSSkey As claseLeerSSkey
    ''' <summary>
    ''' Form-typed fields start as Nothing and stay that way until they are assigned with New, so
    ''' any Show or ShowDialog call on them must come after construction.
    ''' </summary>
    Private frmSplash As frmCxc_Splash
    Private frmAcceso As frmCxc_Acceso
    Private frmfin As frmCxc_Fin
    Private frmAnoOperacion As frmCxc_AnoOperacion
    Private claValFormatoFecha As claseValidarFormatoFecha
    Dim claLicsServidor As claseLicsServidor
    Private InstalaLicencia As claseInstalaLicencia
    Private ActualizaBDCxc As dllActualizaBDCxc.claActBDCxc
    Private ActualizaBDCnt As dllActualizaBDCnt.claActBDCnt
    Private ActualizaBDope As dllActualizaBDOpe.claActBDOpe
    Private ActualizaSsDat As dllActualizaSsDat.claActSsDat
    Private ActualizaSskey As dllActualizaSsKey.claActSsKey
    Private InstServSierra As dllInstServSierra.claInstServSierra
    Private claVersionAut As claseVersionAutorizada
    Private claTraerDoc As claseTraerDoc
    Private strPathFuePdf As String
    Private strPathDesPdf As String
    Private strArchPdf As String
    Private strUsrPdf As String
    Private strPswPdf As String
    Private strDocPdf As String
    Private strDocAnt As String
    ''' <summary>
    ''' Closing or disposing a SqlConnection returns its physical link to the ADO.NET pool, which is
    ''' keyed by the exact connection string. Connections built from identical strings therefore
    ''' reuse links, while a string that differs only in spacing or keyword order opens a separate
    ''' pool.
    ''' </summary>
    Private cnnBDOpe As SqlConnection
    Private cnnBDPdv As SqlConnection
    Private cnnBDRfc As SqlConnection
    Private cnnBDCli As SqlConnection
    Private cnnBDTip As SqlConnection
    Private cnnBDSum As SqlConnection
    Private cnnBDDoc As SqlConnection
    Private cnnBDCdx As SqlConnection
    Private cnnBDCxc As SqlConnection
    Private cnnBDCnt As SqlConnection
    ''' <summary>
    ''' Unassigned String fields such as this one hold Nothing rather than an empty string. VB's =
    ''' operator treats Nothing and "" as equal, but .NET methods called on Nothing, such as
    ''' .Trim(), throw NullReferenceException.
    ''' </summary>
    Private strcnnBDOpe As String
    Private cnnBDOpeCdx As SqlConnection
    Private dapCiudades As SqlDataAdapter
    ''' <summary>
    ''' DataAdapter.Fill appends rows to an existing table unless that table has a primary key. For
    ''' example, filling this DataSet twice from a query that returns 3 rows leaves 6 rows, unless
    ''' the table is cleared first.
    ''' </summary>
    Private dasCiudades As DataSet
    Private cmdCiudades As SqlCommand
    Private strCiudades As String
    Private windir As String
    Private strBDOpe As String
    Private strDir As String
    Private dapVersion As SqlDataAdapter
    Private dasVersion As DataSet
    Private cmdVersion As SqlCommand
    ''' <summary>
    ''' While a SqlDataReader is open, its SqlConnection can't run another command unless multiple
    ''' active result sets are enabled. Every reader field here must therefore be closed before its
    ''' connection is used again.
    ''' </summary>
    Private darVersion As SqlDataReader
    Private strVersion As String
    Private strVector As String
    Private strVectorZero As String
    ''' <summary>
    ''' Integer fields start at 0, so a counter or version read before any assignment yields 0
    ''' rather than an error.
    ''' </summary>
    Private intVer As Integer
    Private intKont As Integer
    Private dapOpe As SqlDataAdapter
    Private dasOpe As DataSet
    Private darOpe As SqlDataReader
    Private cmdOpe As SqlCommand
    ''' <summary>
    ''' A DataView is a live window over its DataTable. Setting RowFilter or Sort changes only which
    ''' rows the view shows and in what order; the table's own rows stay as they are.
    ''' </summary>
    Private davOpe As DataView
    Private strOpe As String
    Private dapPdv As SqlDataAdapter
    Private cmdPdv As SqlCommand
    Private darPdv As SqlDataReader
    Private dasPdv As DataSet
    Private davPdv As DataView
    ''' <summary>
    ''' A DataTable field can point at a table that lives inside one of the DataSet fields. Clearing
    ''' or refilling that DataSet is then visible through this field as well.
    ''' </summary>
    Private datPdv As DataTable
    Private strPdv As String
    Private cmdSum As SqlCommand
    Private strSum As String
    Private dapCnt As SqlDataAdapter
    Private darCnt As SqlDataReader
    Private cmdCnt As SqlCommand
    Private dapCxc As SqlDataAdapter
    Private dasCxc As DataSet
    Private darCxc As SqlClient.SqlDataReader
    Private cmdCxc As SqlClient.SqlCommand
    Private davCxc As DataView
    Private strcxc As String
    Private dapTip As SqlDataAdapter
    Private dasTip As DataSet
    Private cmdTip As SqlCommand
    Private strTip As String
    Private davTip As DataView
    Private darTip As SqlDataReader
    Private datTip As DataTable
    Private dapCli As SqlDataAdapter
    Private dasCli As DataSet
    Private cmdCli As SqlCommand
    Private strCli As String
    Private davCli As DataView
    Private darCli As SqlDataReader
    Private datCli As DataTable
    Private dapDoc As SqlDataAdapter
    Private dasDoc As DataSet
    Private cmdDoc As SqlCommand
    Private strDoc As String
    Private davDoc As DataView
    Private darDoc As SqlDataReader
    Private datDoc As DataTable
    Private dapCdx As SqlDataAdapter
    Private dasCdx As DataSet
    Private cmdCdx As SqlCommand
    Private strCdx As String
    Private davCdx As DataView
    Private datCdx As DataTable
    Private dapRec As SqlDataAdapter
    Private dasRec As DataSet
    Private cmdRec As SqlCommand
    Private strRec As String
    Private davRec As DataView
    Private datRec As DataTable
    Private darRec As SqlDataReader
    Private dapBas As SqlDataAdapter
    Private dasBas As DataSet
    Private cmdBas As SqlCommand
    Private darBas As SqlDataReader
    Private strBas As String
    Private davBas As DataView
    Private datBas As DataTable
    Private dapIns As SqlDataAdapter
    Private dasIns As DataSet
    Private cmdIns As SqlCommand
    Private darIns As SqlDataReader
    Private strIns As String
    Private davIns As DataView
    Private datIns As DataTable
    Private dapPlu As SqlDataAdapter
    Private dasPlu As DataSet
    Private cmdPlu As SqlCommand
    Private darPlu As SqlDataReader
    Private strPlu As String
    Private davPlu As DataView
    Private datPlu As DataTable
    Private dapParametros As SqlDataAdapter
    Private dasParametros As DataSet
    Private darParametros As SqlDataReader
    Private cmdParametros As SqlCommand
    Private strParametros As String
    Private dapPrm As SqlDataAdapter
    Private dasPrm As DataSet
    Private darPrm As SqlDataReader
    Private cmdPrm As SqlCommand
    Private strPrm As String
    Private strPrmReg As String
    Private dapOpciones As SqlDataAdapter
    Private dasOpciones As DataSet
    Private strOpciones As String
    Private strNombre As String
    Private strVectorOpciones As String
    Private cnnBDSEG As SqlConnection
    Private dapAnos As SqlDataAdapter
    ''' <summary>
    ''' DataSet fields hold data that has been copied out of the database. Changes made to their
    ''' rows reach the server only when a SqlDataAdapter Update runs with matching commands.
    ''' </summary>
    Private dasAnos As DataSet
    Private darTemp As SqlDataReader
    Private strAnos As String
    Private cmdAnos As SqlCommand
    Private strClaveAnos As String
    Private strDatos As String
    Private cmdDatos As SqlCommand
    Private intIr As Integer
    Private intJr As Integer
    Private intSegundos As Integer
    Private strRota As String
    Private bolExisteRegistro As Boolean
    Private bolAutorizaLicencia As Boolean
    Private bolAutorizafecha As Boolean
    Private bolErrLicPc As Boolean
    Private strClaveLicencia As String
    Private strVectorAnos As String
    Private strUsuarioSistema As String
    Private strManual As String
    Private strRegistroLicencia As RegistroLicencia
    Private strLicenciaTemporal As LicenciaTemporal
    Private strLicencia As String
    Private strLicenciaSS As String
    Private strNombreFiscalSS As String
    Private strCodigoSS As String
    Private strClaveSS As String
    Private strAutorizacionesSS As String
    Private strStatusPruebaSS As String
    Private strFechaPruebaSS As String
    Private strNumeroAutSS As String
    Private strNumeroStaSS As String
    ''' <summary>
    ''' A DataRow belongs to exactly one DataTable. Adding a row held here to a different table
    ''' throws ArgumentException; ImportRow or ItemArray copies it across instead.
    ''' </summary>
    Private dr1 As DataRow
    Private dr2 As DataRow
    Private strClaveRec As String
    Private strClaveBas As String
    Private strFiltro As String
    Private strFilRad As String
    Private strVectorCnt As String
    ''' <summary>
    ''' Decimal keeps base-10 fractions exact, so 0.1D + 0.2D equals 0.3D, where Double arithmetic
    ''' gives 0.30000000000000004.
    ''' </summary>
    Private decPmi As Decimal
    Private decPreVta As Decimal
    Private decPorCto1 As Decimal
    Private decPorCto2 As Decimal
    Private decCtoRec As Decimal
    Private decPde As Decimal
    Private decCtoBas As Decimal
    Private decCto As Decimal
    Private decFr As Decimal
    Private decCtoMap As Decimal
    Private decCtoMao As Decimal
    Private decCtoEqu As Decimal
    Private decCtoDir As Decimal
    Private decManInt As Decimal
    Private decUsoHer As Decimal
    Private decCtoInd As Decimal
    Private decCtoUni As Decimal
    Private intJ As Integer
    Private intI As Integer
    Private intOpc As Integer
    Private intVerCnt As Integer
    Private intMaxOpc As Integer
    ''' <summary>
    ''' The array stays Nothing until it is given a size with ReDim. For example, ReDim ctrlMenu(4)
    ''' creates five slots, indices 0 through 4, each holding Nothing; ReDim Preserve resizes while
    ''' keeping the items already stored.
    ''' </summary>
    Private ctrlMenu() As MenuItem
    Private strClave As String
    Private strClaveCnt As String
    Private intAA As Integer
    ''' <summary>
    ''' Declared As Object, this field accepts any value. With Option Strict Off, member calls on it
    ''' are bound at run time and fail only then, with MissingMemberException.
    ''' </summary>
    Private Respuesta As Object
    ''' <summary>
    ''' A Process object keeps an operating-system handle to the process it started or attached to
    ''' until it is disposed, even after that process has exited.
    ''' </summary>
    Private proLoc As Process
    Private strUrl As String
    Private strPathFs As String
    Private strDirZalvirio As String
    Private strPF As String
    Private strPathWget As String
    Private str1 As String
    Private str2 As String
    Private strPathCalc As String
    Private strRegistro As String
    Private strServidor As String
    Private RegSvr As RegistroServidor
    Private bolExisteLicPc As Boolean
    Private strSelCarp As String
    Private strPathPos As String
    Private strPathTrfOpe As String
    Private strPathBdriveZBack As String
    Private strPathBdriveZBack2 As String
    Private strClaveInt As String
    Private proProc As Process
    Private intRec As Integer
    Private bolExisteRec As Boolean
    Private bolError As Boolean
    Private strLinea As String
    Private intK As Integer
    Private intLinea As Integer
    Private intReg As Integer
    Private intMax As Integer
    ''' <summary>
    ''' Like ctrlMenu, this array is Nothing until it is sized or assigned, for example by the
    ''' result of String.Split. Reading its Length before that throws NullReferenceException.
    ''' </summary>
    Private strSupT() As String
    Private strPathOrder As String
    Private strAscb As String
    Private strOrder1 As String
    Private strNumPlu As String
    Private strNomPlu As String
    Private strNcoPlu As String
    Private staCnx As String
    Private staCnxOpe As String
    Private decPr1Plu As Decimal
    Private decPr2Plu As Decimal
    Private decPr3Plu As Decimal
    Private strSistema As String
    Private strArchivo As String
    Private strMensaje As String
    Private strArch As String
    Private strTem As String
    Private strPathDocs As String
    Private strVerSO As String
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this field. Assigning a new PictureBox to it
    ''' detaches those handlers from the old object and attaches them to the new one automatically.
    ''' </summary>
    Friend WithEvents picNet As System.Windows.Forms.PictureBox
    Private strRegTem As RegistroTem
    Private ExisteCarpeta As Boolean 'variable para saber si existe o no la carpeta.
    Private strManualSis As String 'Soporte de Manual de Sistema
    Private strPathManOpe As String 'Soporte de Manual de Operación
    Private strDirUti As String
    Private claValUtiKeyDoc As claseValidaUtiKeyDoc
    Private FuncCls As EncDecMD5
    Private strNomSvr As String
    Private strPathSsDat As String
    ''' <summary>
    ''' A StreamReader or StreamWriter keeps its file open, and possibly locked against other
    ''' writers, until Close or Dispose. A StreamWriter also keeps buffered text that reaches the
    ''' disk only on Flush or Close.
    ''' </summary>
    Private objStreamReader As StreamReader
    ''' <summary>
    ''' This field and objEncriptado are typed Object, so whatever they hold is used through late
    ''' binding under Option Strict Off, and a wrong member name surfaces only at run time.
    ''' </summary>
    Private objDesencriptado As Object
    Private objStreamWriter As StreamWriter
    Private objEncriptado As Object
    Private strSvrSqlCnx As String
    Private cnnBDAut As SqlConnection
    Private strCnnBDAut As String

#End Region

#Region " Creación de Objetos de Licencia"
    'Objeto de Claseliceciamiento
    Private claManUsu As claseManualUsuario
    Private claLic As claseLicenciamiento
    Private claLeerLicmacAdr As claseLeerLicMacAdr
    Private dapLic As SqlDataAdapter
    Private cmdLic As SqlCommand
    Private darLic As SqlDataReader
    Private strLic As String
    Private strAutSs As String
    Private strActSft As String
    Private strFue As String
    Private strDes As String
    Private strDocX As String
    Private strPath As String
    Private strSft As String
    Private strCnx As String
    Private strVerSft As String
    Private strKey As String
    Private strLinea2 As String
    Private strSiNo As String
    Private strSvrCxc As String
    Private strSvrCnt As String
    Private strSis As String
    Private bolExisteUso As Boolean
    Private strTxt As String
    Private strMsgLog As String
    Private strCveDoc As String
    Private strCveCli As String
    Private strCveCdx As String
    Private strNat As String
    Private strCveAnt As String
    Private strNom As String
    Private strfechaG As String
    Private strFechaG2 As String
    Private strCveTip As String
    Private strVec As String
    Private strLicCxc As String
    Private strLicCnt As String
    Private strSvrRfc As String
    Private strSvrOpe As String
    Private strLicRfc As String
    Private strLicOpe As String
    Private bolErr As Boolean
    Private bolExiste As Boolean
    ''' <summary>
    ''' Despite its prefix, this field is a Boolean that starts as False. Under Option Strict Off,
    ''' assigning the string "True" or "False" converts it, while any other text throws
    ''' InvalidCastException.
    ''' </summary>
    Private strFec As Boolean
    ''' <summary>
    ''' Date fields start at Date.MinValue, midnight of 1 January of year 1, so comparing an
    ''' unassigned date against a real one always finds it earlier.
    ''' </summary>
    Private datFec As Date
    Private datFec2 As Date
    Private decDeb As Decimal
    Private decLimCre As Decimal
    Private intDias As Integer
    Private intUsr As Integer
    Private datFecUsr As Date
    ''' <summary>
    ''' Friend fields can be reached by any code in the same assembly, not only by this form.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picLogoM As System.Windows.Forms.PictureBox
    Friend WithEvents lblVer As System.Windows.Forms.Label
    ''' <summary>
    ''' MenuStrip1 is a control held in the form's Controls collection, while MainMenu1 is the older
    ''' MainMenu type attached through the form's Menu property. One form can declare both.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AltasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Movimientos1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargosMúltiplesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TipoDeMovimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CiudadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatálogosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiposDeMovimiento2ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CiudadesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GruposToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DocumentosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Movimientos3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaldoDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AntiguedadDeSaldosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MantenimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParámetrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Movimientos4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConsultarSeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarSeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuditoriaErpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ACercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrarDocumentosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculadoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualDeoperaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualDeactualizacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadosDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarDocumentosPagadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreAnualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblNomMes As System.Windows.Forms.Label
    Friend WithEvents PicLogoF As System.Windows.Forms.PictureBox
#End Region

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A MainMenu is a component rather than a control, so it appears only when assigned to the
    ''' form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread and only while Enabled is True; its
    ''' Interval is in milliseconds. A slow Tick handler blocks the window, and ticks that come due
    ''' meanwhile are not queued up.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' A StatusBar shows its StatusBarPanel items only when ShowPanels is True; otherwise it shows
    ''' just its own Text.
    ''' </summary>
    Friend WithEvents sbaPrincipal As System.Windows.Forms.StatusBar
    Friend WithEvents sbpNumeroEmpresa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNombreEmpresa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNumeroUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNombreUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Conexion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpServidorAutorizado As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpLicenciaPc As System.Windows.Forms.StatusBarPanel
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList stores images by index starting at 0 and draws every image at its single
    ''' ImageSize, scaling any that differ.
    ''' </summary>
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region

End Class
End Namespace
