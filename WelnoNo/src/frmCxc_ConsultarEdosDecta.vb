' Declares a Windows Forms form's designer-managed controls and the state its handlers share. The
' constructor builds every control through InitializeComponent, and Dispose tears down the
' designer's component container before handing off to Form. The rest of the class is shared,
' instance-level storage: SQL Server connections, adapters, datasets, views and readers, plus
' filter strings, decimal accumulators, dates and flags. None of these are scoped to a single
' call, so any value left by one run is still there for the next until code overwrites it.
Imports System.ComponentModel
Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents control field below is Nothing
    ''' until it assigns it and any event wiring depends on that assignment.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True on an explicit Dispose or Close and False on the finalizer path, where
    ''' managed objects must not be touched; MyBase.Dispose is always called last, so the base Form
    ''' releases its window handle in both cases.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer placed no container-owned component, so the
        ' check avoids a NullReferenceException during disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds the designer components that are released together in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A DataGridTableStyle is the legacy DataGrid's column layout for one bound table, and it
    ''' applies only when its MappingName matches the bound table's name.
    ''' </summary>
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' Clave through Nom and the other WelnoNo.DataGridTextBoxColumnNoActiveCell fields are grid
    ''' columns declared WithEvents, so handlers in this class can attach to them directly.
    ''' </summary>
    Friend WithEvents Clave As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents Abo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents lblDocs As System.Windows.Forms.Label
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents Car As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sal As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents txtSel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmnuConGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuGpo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuSel As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSel As System.Windows.Forms.MenuItem
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents FecDoc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecVen As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Docum As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Debe As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Haber As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tipo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descrip As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblSalCdx As System.Windows.Forms.Label
    Friend WithEvents lblAboCdx As System.Windows.Forms.Label
    Friend WithEvents lblCarCdx As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblMovs As System.Windows.Forms.Label
    Friend WithEvents Num As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ini As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Venc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblIniCdx As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVenCdx As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblIni As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblVen As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblNomLoc As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtLoc As System.Windows.Forms.TextBox
    Friend WithEvents cmnuLoc As System.Windows.Forms.ContextMenu
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so that handler may touch controls
    ''' only through ReportProgress or RunWorkerCompleted, which marshal back to the UI thread. The
    ''' instance fields below are reachable from both threads.
    ''' </summary>
    Friend WithEvents Bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblMov As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents lblCliTot As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblSalTot As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblPorcTot As System.Windows.Forms.Label
#End Region
#Region " Declaraciones "
    ''' <summary>
    ''' Created once per form instance by the field initializer, before the constructor body runs.
    ''' </summary>
    Private claExhibeLogo As New claseExhibeLogo
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each connection here is a separate instance created without a connection string, so a
    ''' ConnectionString must be assigned before Open. Separate connections let commands run while a
    ''' reader on another connection is still open.
    ''' </summary>
    Private cnnBDOpe As New SqlClient.SqlConnection
    Private cnnBDSal As New SqlClient.SqlConnection
    Private cnnBDOpeGpo As New SqlClient.SqlConnection
    Private cnnBDOpeSel As New SqlClient.SqlConnection
    Private cnnBDCxc As New SqlClient.SqlConnection
    Private cnnBDCxcSal As New SqlClient.SqlConnection
    Private cnnBDCxcDoc As New SqlClient.SqlConnection
    Private cnnBDCxcCdx As New SqlClient.SqlConnection
    Private cnnBDCxcCdx2 As New SqlClient.SqlConnection
    Private cnnBDCxcFec As New SqlClient.SqlConnection
    Private cnnBDOpeCli As New SqlClient.SqlConnection
    ''' <summary>
    ''' Doc, Cxc, Cli, Gpo, Sel, Fec, Cdx, Cdx2, Sal and Zon each get their own adapter, dataset and
    ''' usually a command and SQL string, so filling one group leaves the others' data intact.
    ''' </summary>
    Private dapDoc As New SqlClient.SqlDataAdapter
    Private dasDoc As New DataSet
    Private cmdDoc As New SqlClient.SqlCommand
    Private strDoc As String
    Private davDoc As New DataView
    Private datDoc As New DataTable
    Private dapCxc As New SqlClient.SqlDataAdapter
    Private dasCxc As New DataSet
    ''' <summary>
    ''' A SqlDataReader is obtained from ExecuteReader, not constructed. Until it is closed, its
    ''' connection cannot execute another command unless MARS is enabled.
    ''' </summary>
    Private darCxc As SqlClient.SqlDataReader
    Private cmdCxc As New SqlClient.SqlCommand
    Private davCxc As New DataView
    Private strCxc As String
    Private strPrm As String
    Private dapCli As New SqlClient.SqlDataAdapter
    Private cmdCli As New SqlClient.SqlCommand
    Private darCli As SqlClient.SqlDataReader
    Private dasCli As New DataSet
    Private davCli As New DataView
    Private datCli As New DataTable
    Private strCli As String
    Private dapGpo As New SqlClient.SqlDataAdapter
    Private cmdGpo As New SqlClient.SqlCommand
    Private darGpo As SqlClient.SqlDataReader
    Private dasGpo As New DataSet
    Private strGpo As String
    Private dapSel As New SqlClient.SqlDataAdapter
    Private cmdSel As New SqlClient.SqlCommand
    Private darSel As SqlClient.SqlDataReader
    Private dasSel As New DataSet
    Private strSel As String
    Private dapFec As New SqlClient.SqlDataAdapter
    Private dasFec As New DataSet
    Private cmdFec As New SqlClient.SqlCommand
    Private strFec As String
    Private davFec As New DataView
    Private datFec As New DataTable
    Private davCdx As New DataView
    Private dapCdx As New SqlClient.SqlDataAdapter
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String
    Private davCdx2 As New DataView
    Private dapCdx2 As New SqlClient.SqlDataAdapter
    Private dasCdx2 As New DataSet
    Private datCdx2 As New DataTable
    Private strCdx2 As String
    Private davSal As New DataView
    Private dapSal As New SqlClient.SqlDataAdapter
    Private dasSal As New DataSet
    Private datSal As New DataTable
    Private strSal As String
    Private dapZon As New SqlClient.SqlDataAdapter
    Private cmdZon As New SqlClient.SqlCommand
    Private darZon As SqlClient.SqlDataReader
    Private dasZon As New DataSet
    Private strZon As String
    ''' <summary>
    ''' This secondary form is instantiated together with this form, not when it is first shown.
    ''' </summary>
    Private frmEnviando As New frmCxc_ManEnviando
    Private cmdSum As New SqlClient.SqlCommand
    Private strSum As String
    ''' <summary>
    ''' Creating a Process object does not start anything; StartInfo must be set and Start called
    ''' before it does work.
    ''' </summary>
    Private proLoc As New Process
    Private claRegSeg As New claseRegistraSeguridad
    ''' <summary>
    ''' The leading backslash with no drive letter makes this path resolve against the root of
    ''' whatever drive is current when it is used.
    ''' </summary>
    Private strDirUti As String = "\Utilerias SIERRA"
    Private strFiltro As String
    Private strFilNombre As String
    Private strFilCli As String
    Private strFilSal As String
    Private strClave As String
    Private strNomCli As String
    Private strFilFecha As String
    Private strMsg As String
    Private strFec1 As String
    Private strFec2 As String
    Private strFilGpo As String
    Private strFilSel As String
    Private strGpoDes As String
    Private strSelDes As String
    Private strEmail1 As String
    ''' <summary>
    ''' Decimal fields start at 0 and are never reset by anything shown here, so running totals must
    ''' be cleared before each recalculation or they carry over from the previous one.
    ''' </summary>
    Private decCar As Decimal
    Private decAbo As Decimal
    Private decSal As Decimal
    Private decLim As Decimal
    Private decDis As Decimal
    Private decTotDeb As Decimal
    Private decTotHab As Decimal
    Private decTotSal As Decimal
    Private decSaldo As Decimal
    Private decPor As Decimal
    ''' <summary>
    ''' Integer fields also start at 0; intI and intMax hold a loop counter and an upper bound only
    ''' once code assigns them.
    ''' </summary>
    Private intDias As Integer
    Private intI As Integer
    Private intImp As Integer
    Private intMax As Integer
    Private intCdx As Integer
    Friend WithEvents fraDiasRot As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Boolean flags start False, so each existence check must set them explicitly rather than rely
    ''' on a prior run's value.
    ''' </summary>
    Private bolExisteCli As Boolean
    Private bolExiste As Boolean
    Private bolExisteGpo As Boolean
    Private bolExisteSel As Boolean
    Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Evaluated once, when the form instance is created. Mid(CurDir(), 1, 2) keeps the first two
    ''' characters of the current directory, so "C:\Apps\Sistema" gives "C:\SierraDocs". Later
    ''' changes to the current directory do not update this value.
    ''' </summary>
    Private strPathDocs As String = Mid(CurDir(), 1, 2) & "\SierraDocs"
    ''' <summary>
    ''' Declared with Dim at class level, which makes it Private; it starts True for every new
    ''' instance.
    ''' </summary>
    Dim bLoad As Boolean = True
    Private decIni As Decimal
    Private decVen As Decimal
    Private decTotIni As Decimal
    Private decTotVen As Decimal
    Private decSalHoy As Decimal
    Private decSalIni As Decimal
    Private DecSalTot As Decimal
    Private decPorcTot As Decimal
    ''' <summary>
    ''' Date fields default to DateTime.MinValue (year 1) until assigned, so comparisons against
    ''' them before assignment treat them as earlier than any real date.
    ''' </summary>
    Private datFecha1 As Date
    Private datFecha2 As Date
    Private datFecha3 As Date
    Private datFecVen As Date
    Private datToday As Date
    Private strFecha1 As String
    Private strFecha2 As String
    Private strFilCliente As String
    Private strFilLoc As String
    Private strCveGpo As String
    Private strCveCli As String
    Private strFechaG As String
    Private strPF As String
    Private strLinea As String
    ''' <summary>
    ''' These rows are Nothing until assigned, so reading a column before a row is set throws a
    ''' NullReferenceException.
    ''' </summary>
    Private dr1 As DataRow
    Private dr2 As DataRow
    Private decVenc As Decimal
    Private strMensaje As String
    Private strPath1 As String
    Private strPath2 As String
    Private strCveZon As String
    Private strEmaZon As String
    Private strEmaGrl As String
    Private strEmail2 As String
    Private strEmailX As String
    Private strArch As String
    ''' <summary>
    ''' Flags and counters for the email-sending path start False and 0, like the other value-type
    ''' fields above.
    ''' </summary>
    Private bolSsl As Boolean
    Private bolInter As Boolean
    Private bolIngr As Boolean
    Private intSsl As Integer
    Private intKont As Integer
    Private intEnv As Integer
    Private intEmpR As Integer
    ''' <summary>
    ''' Created per form instance; ShowDialog returns DialogResult.OK only when the user picks a
    ''' file, and only then are FileName and OpenFile meaningful.
    ''' </summary>
    Private opfExplorador As New OpenFileDialog
    ''' <summary>
    ''' A stream from OpenFileDialog.OpenFile stays open until it is closed or disposed, which keeps
    ''' the selected file locked for that time.
    ''' </summary>
    Private stmRuta As System.IO.Stream
    Private datFecPreg As Date
    Private datFecUreg As Date
    Private datFecUven As Date
    ''' <summary>
    ''' Typed As Object, so member access on it is late-bound and resolved only at run time.
    ''' </summary>
    Private Respuesta As Object

#End Region


End Class
End Namespace
