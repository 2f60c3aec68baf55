' Builds the initial state of the customer registration form before the designer creates its
' controls, and releases the designer's components when the form closes. The constructor gives
' every database field a fresh, unconfigured object, so no code that later runs against these
' fields meets Nothing. Each lookup gets its own connection, plus a matching adapter, command and
' dataset. It also fixes array sizes, flag defaults and file paths used by the rest of the partial
' class.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.Win32
Imports System.String

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs all field allocations before InitializeComponent, so handlers raised while the designer
    ''' sets up controls already find these objects in place.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        claExhibeLogo = New claseExhibeLogo()
        ' Each SqlConnection is created without a connection string, so one must be assigned
        ' before Open is called.
        cnnBDOpe = New System.Data.SqlClient.SqlConnection()
        cnnBDCli = New System.Data.SqlClient.SqlConnection()
        cnnBDCliPdv = New System.Data.SqlClient.SqlConnection()
        cnnBDCliRfc = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeAge = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeSat = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCdx = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCiudades = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeIvas = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCli = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeFolio = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeGpo = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeZon = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeMov = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeSel = New System.Data.SqlClient.SqlConnection()
        cnnBDRfcCiudades = New System.Data.SqlClient.SqlConnection()
        proProc = New System.Diagnostics.Process()
        ' Adapters, commands and datasets come in triples per lookup so that filling one dataset
        ' never overwrites another lookup's rows.
        dapClientes = New System.Data.SqlClient.SqlDataAdapter()
        cmdClientes = New System.Data.SqlClient.SqlCommand()
        dasClientes = New System.Data.DataSet()
        dapCli = New System.Data.SqlClient.SqlDataAdapter()
        cmdCli = New System.Data.SqlClient.SqlCommand()
        dasCli = New System.Data.DataSet()
        dapCliPdv = New System.Data.SqlClient.SqlDataAdapter()
        cmdCliPdv = New System.Data.SqlClient.SqlCommand()
        dasCliPdv = New System.Data.DataSet()
        dapCliRfc = New System.Data.SqlClient.SqlDataAdapter()
        cmdCliRfc = New System.Data.SqlClient.SqlCommand()
        dasCliRfc = New System.Data.DataSet()
        dapBanSat = New System.Data.SqlClient.SqlDataAdapter()
        cmdBanSat = New System.Data.SqlClient.SqlCommand()
        dasBanSat = New System.Data.DataSet()
        dapAge = New System.Data.SqlClient.SqlDataAdapter()
        cmdAge = New System.Data.SqlClient.SqlCommand()
        dasAge = New System.Data.DataSet()
        dapCiudades = New System.Data.SqlClient.SqlDataAdapter()
        cmdCiudades = New System.Data.SqlClient.SqlCommand()
        dasCiudades = New System.Data.DataSet()
        dapIvas = New System.Data.SqlClient.SqlDataAdapter()
        cmdIvas = New System.Data.SqlClient.SqlCommand()
        dasIvas = New System.Data.DataSet()
        cmdDatos = New System.Data.SqlClient.SqlCommand()
        dapSel = New System.Data.SqlClient.SqlDataAdapter()
        cmdSel = New System.Data.SqlClient.SqlCommand()
        dasSel = New System.Data.DataSet()
        datSel = New System.Data.DataTable()
        davSel = New System.Data.DataView()
        dapCdx = New System.Data.SqlClient.SqlDataAdapter()
        cmdCdx = New System.Data.SqlClient.SqlCommand()
        dasCdx = New System.Data.DataSet()
        datCdx = New System.Data.DataTable()
        davCdx = New System.Data.DataView()
        dapGpo = New System.Data.SqlClient.SqlDataAdapter()
        cmdGpo = New System.Data.SqlClient.SqlCommand()
        dasGpo = New System.Data.DataSet()
        dapZon = New System.Data.SqlClient.SqlDataAdapter()
        cmdZon = New System.Data.SqlClient.SqlCommand()
        dasZon = New System.Data.DataSet()
        dapMov = New System.Data.SqlClient.SqlDataAdapter()
        cmdMov = New System.Data.SqlClient.SqlCommand()
        dasMov = New System.Data.DataSet()
        dapFolioF = New System.Data.SqlClient.SqlDataAdapter()
        cmdFolioF = New System.Data.SqlClient.SqlCommand()
        dasFolioF = New System.Data.DataSet()
        ' VB array bounds are upper indexes, so String(10) holds eleven slots, 0 through 10.
        MsgErr = New String(10) {}
        strZfac = "ZFACTURA"
        strDirZalvirio = "\Sistemas SIERRA"
        strDirFac = "\Facturación\Reps"
        ' The eleven check boxes span indexes 0 to 10. intMax holds that same upper bound, and
        ' strMax is its three-digit padded text.
        ctrlSel = New System.Windows.Forms.CheckBox(10) {}
        intMax = 10
        strMax = "010"
        cnnBDCnt = New System.Data.SqlClient.SqlConnection()
        cnnBDCnt2 = New System.Data.SqlClient.SqlConnection()
        cnnBDCntNomCta = New System.Data.SqlClient.SqlConnection()
        cmdNomCta = New System.Data.SqlClient.SqlCommand()
        dapCuenta = New System.Data.SqlClient.SqlDataAdapter()
        cmdCuenta = New System.Data.SqlClient.SqlCommand()
        dapNivInf = New System.Data.SqlClient.SqlDataAdapter()
        cmdNivInf = New System.Data.SqlClient.SqlCommand()
        intMaxOpc = 3
        ' MenuItem(3) gives four entries, 0 to 3, matching intMaxOpc as the highest option index.
        ctrlMenu = New System.Windows.Forms.MenuItem(3) {}
        dapCnt = New System.Data.SqlClient.SqlDataAdapter()
        cmdCnt = New System.Data.SqlClient.SqlCommand()
        strClaveCnt = "0001"
        ' Integer(13) allocates fourteen integers, 0 through 13, all starting at zero.
        intVal = New Integer(13) {}
        ' bolVez starts True, while the range-credit and save-success flags start False until
        ' later code sets them.
        bolVez = True
        bolFacCredRang = False
        bolGrabarOk = False
        opfExplorador = New System.Windows.Forms.OpenFileDialog()
        ' Mid(CurDir(), 1, 2) keeps the first two characters of the current directory, so
        ' "D:\Apps" yields "D:" and the path becomes "D:\SierraDocs\Cxc\". It is read once here,
        ' so later directory changes do not move it.
        strPathDocs = Mid(CurDir(), 1, 2) & "\SierraDocs\Cxc\"
        claRegSeg = New claseRegistraSeguridad()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' components stays Nothing when the designer added nothing that needs disposal, hence the
    ''' check before disposing it.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, whether disposing is True or False, so the form's own handle
        ' and controls are released in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
