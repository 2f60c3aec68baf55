' Declares the state of one partial Windows Forms class: a constructor, disposal logic, and
' instance fields for SQL connections, adapters, commands, datasets, views and tables, grouped by
' a shared name suffix, plus preset key and directory strings and a process object. In VB, field
' initializers run right after MyBase.New and before the rest of the constructor. Every field
' below therefore exists before InitializeComponent runs, and each form instance owns its own set.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any code that touches the form's controls, so further
    ''' setup belongs after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only when disposing is True; on a finalizer pass only the
        ' base cleanup runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose is called on every path, after the component cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

    Private claExhibeLogo As New claseExhibeLogo
#Region " <variables para conexiones>"
    ''' <summary>
    ''' Each connection is a separate new SqlConnection with no connection string set and not yet
    ''' open.
    ''' </summary>
    Dim cnnBDCxc As New SqlConnection
    Dim cnnBDCxcDoc As New SqlConnection
    Dim cnnBDCli As New SqlConnection
    Dim cnnBDDoc As New SqlConnection
    Dim cnnBDCdx As New SqlConnection
    Dim cnnBDTip As New SqlConnection
    Dim cnnBDCxcLoc As New SqlConnection
    Dim cnnBDCnt As New SqlConnection
    Dim cnnBDCnt2 As New SqlConnection
    Dim cnnBDOpeGpo As New SqlConnection
    Dim cnnBDOpeSel As New SqlConnection
    Dim cnnBDCntNomCta As New SqlConnection
    Dim cnnBDRfc As New SqlConnection
#End Region

#Region " <variables para el dataadapter y datasets>"
    ''' <summary>
    ''' Each group pairs an adapter with its command, and most also have a DataSet, a DataView and a
    ''' DataTable. Groups from dapCuenta onward lack some of these objects.
    ''' </summary>
    Dim dapCxc As New SqlDataAdapter
    Dim cmdCxc As New SqlCommand
    Dim dapRfc As New SqlDataAdapter
    Dim dasRfc As New DataSet
    Dim cmdRfc As New SqlCommand
    Dim davRfc As New DataView
    Dim datRfc As New DataTable

    Dim dapDoc As New SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim cmdDoc As New SqlCommand
    Dim davDoc As New DataView
    Dim datDoc As New DataTable

    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim cmdCdx As New SqlCommand
    Dim davCdx As New DataView
    Dim datCdx As New DataTable

    Dim dapTip As New SqlDataAdapter
    Dim dasTip As New DataSet
    Dim cmdTip As New SqlCommand
    Dim davTip As New DataView
    Dim datTip As New DataTable

    Dim dapCli As New SqlDataAdapter
    Dim dasCli As New DataSet
    Dim cmdCli As New SqlCommand
    Dim davCli As New DataView
    Dim datCli As New DataTable

    Dim dapLoc As New SqlDataAdapter
    Dim dasLoc As New DataSet
    Dim cmdLoc As New SqlCommand
    Dim davLoc As New DataView
    Dim datLoc As New DataTable

    Dim dapCuenta As New SqlDataAdapter
    Dim cmdCuenta As New SqlCommand
    Dim cmdNomCta As New SqlCommand

    Dim dapNivInf As New SqlDataAdapter
    Dim cmdNivInf As New SqlCommand

    Dim dapCnt As New SqlDataAdapter
    Dim cmdCnt As New SqlCommand

    Dim dapBan As New SqlDataAdapter
    Dim cmdBan As New SqlCommand
    Dim dasBan As New DataSet

    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim dasGpo As New DataSet
    Dim dapSel As New SqlDataAdapter
    Dim cmdSel As New SqlCommand
    Dim dasSel As New DataSet

    Dim dapAlm As New SqlDataAdapter
    Dim cmdAlm As New SqlCommand
    Dim dasAlm As New DataSet

    Dim cmdIva As New SqlCommand
    Dim dasIva As New DataSet
    Dim dapIva As New SqlDataAdapter

    Dim dapTipPol As New SqlDataAdapter
    Dim cmdTipPol As New SqlCommand
    Dim dasTipPol As New DataSet

    Dim cmdDatos As New SqlCommand

#End Region

    ''' <summary>
    ''' Both keys are strings, so the leading zeros of "0001" are kept.
    ''' </summary>
    Dim strClavePrm As String = "0001"
    Dim strClaveCnt As String = "0001"
    ''' <summary>
    ''' Every path fragment begins with a backslash, but only strDirUti also ends with one.
    ''' </summary>
    Dim strDirZalvirio As String = "\Programas Norte"
    Dim strDirCxc As String = "\Cuentas Por Cobrar\Reps"
    ''' <summary>
    ''' A single Process instance is shared across the whole form.
    ''' </summary>
    Dim proProc As New Process
    Dim strDirUti As String = "\Utilerias Norte\Utilerias de Base de Datos SQL\"
End Class
End Namespace
