Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form
#Region "	Placement of this code at the top of your form "
    Dim claExhibeLogo As claseExhibeLogo

    ''' <summary>
    ''' Each query area gets its own SqlConnection instead of sharing one. While a SqlDataReader is
    ''' open, its connection cannot run another command until the reader is closed, so separate
    ''' connections can each hold an open reader at the same time. None of these is created here, so
    ''' each must be assigned, opened before use and closed afterwards.
    ''' </summary>
    Dim cnnBDOpe As SqlConnection
    Dim cnnBDCli As SqlConnection
    Dim cnnBDCliPdv As SqlConnection
    Dim cnnBDCliRfc As SqlConnection
    Dim cnnBDOpeAge As SqlConnection
    Dim cnnBDOpeSat As SqlConnection
    Dim cnnBDOpeCdx As SqlConnection
    Dim cnnBDOpeCiudades As SqlConnection
    Dim cnnBDOpeIvas As SqlConnection
    Dim cnnBDOpeCli As SqlConnection
    Dim cnnBDOpeFolio As SqlConnection
    Dim cnnBDOpeGpo As SqlConnection
    Dim cnnBDOpeZon As SqlConnection
    Dim cnnBDOpeMov As SqlConnection
    Dim cnnBDOpeSel As SqlConnection
    Dim cnnBDRfcCiudades As SqlConnection
    ''' <summary>
    ''' Like every reference field in this class, this Process starts as Nothing and must be
    ''' assigned before any member of it is used.
    ''' </summary>
    Dim proProc As Process
    ''' <summary>
    ''' From here on, fields come in groups that share one suffix: a SqlDataAdapter, a SqlCommand, a
    ''' SqlDataReader, a DataSet and a String. These are form-level fields, so a reader left open by
    ''' one handler keeps its connection busy for every later command on that connection until Close
    ''' is called.
    ''' </summary>
    Dim dapClientes As SqlDataAdapter
    Dim cmdClientes As SqlCommand
    Dim darClientes As SqlDataReader
    ''' <summary>
    ''' A DataSet holds no tables until it is created with New and an adapter's Fill adds a table of
    ''' results to it.
    ''' </summary>
    Dim dasClientes As DataSet
    Dim strClientes As String

    Dim dapCli As SqlDataAdapter
    Dim cmdCli As SqlCommand
    Dim darCli As SqlDataReader
    Dim dasCli As DataSet
    Dim strCli As String

    Dim dapCliPdv As SqlDataAdapter
    Dim cmdCliPdv As SqlCommand
    Dim darCliPdv As SqlDataReader
    Dim dasCliPdv As DataSet
    Dim strCliPdv As String

    Dim dapCliRfc As SqlDataAdapter
    Dim cmdCliRfc As SqlCommand
    Dim darCliRfc As SqlDataReader
    Dim dasCliRfc As DataSet
    Dim strCliRfc As String

    Dim dapBanSat As SqlDataAdapter
    Dim cmdBanSat As SqlCommand
    Dim darBanSat As SqlDataReader
    Dim dasBanSat As DataSet
    Dim strBanSat As String

    Dim dapAge As SqlDataAdapter
    Dim cmdAge As SqlCommand
    Dim darAge As SqlDataReader
    Dim dasAge As DataSet
    Dim strAge As String

    Dim dapCiudades As SqlDataAdapter
    Dim cmdCiudades As SqlCommand
    Dim darCiudades As SqlDataReader
    Dim dasCiudades As DataSet
    Dim strCiudades As String

    Dim dapIvas As SqlDataAdapter
    Dim cmdIvas As SqlCommand
    Dim darIvas As SqlDataReader
    Dim dasIvas As DataSet
    Dim strIvas As String

    ''' <summary>
    ''' This suffix has only a string and a command, with no adapter, reader or dataset, so a
    ''' command built here can only be executed directly.
    ''' </summary>
    Dim strDatos As String
    Dim cmdDatos As SqlCommand

    ''' <summary>
    ''' This group and the next one also declare a DataTable and a DataView. A DataView filters and
    ''' sorts the rows of a single table without copying them, and edits made through the view show
    ''' up in that table.
    ''' </summary>
    Dim dapSel As SqlDataAdapter
    Dim cmdSel As SqlCommand
    Dim darSel As SqlDataReader
    Dim dasSel As DataSet
    Dim datSel As DataTable
    Dim davSel As DataView
    Dim strSel As String

    Dim dapCdx As SqlDataAdapter
    Dim cmdCdx As SqlCommand
    Dim darCdx As SqlDataReader
    Dim dasCdx As DataSet
    Dim datCdx As DataTable
    Dim davCdx As DataView
    Dim strCdx As String

    Dim dapGpo As SqlDataAdapter
    Dim cmdGpo As SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As DataSet
    Dim strGpo As String

    Dim dapZon As SqlDataAdapter
    Dim cmdZon As SqlCommand
    Dim darZon As SqlDataReader
    Dim dasZon As DataSet
    Dim strZon As String

    Dim dapMov As SqlDataAdapter
    Dim cmdMov As SqlCommand
    Dim darMov As SqlDataReader
    Dim dasMov As DataSet
    Dim strMov As String

    Dim dapFolioF As SqlDataAdapter
    Dim cmdFolioF As SqlCommand
    Dim darFolioF As SqlDataReader
    Dim dasFolioF As DataSet
    Dim strFolioF As String
    Dim bolFac As Boolean 'Variable que indica si la serie es de facturación
    ''' <summary>
    ''' Class-level fields start with default values: Boolean False, Integer 0, Decimal 0 and String
    ''' Nothing. A flag read before any code sets it therefore reports False.
    ''' </summary>
    Dim bolExisteRegistro As Boolean
    Dim bolExisteCli As Boolean
    Dim bolExisteCiudad As Boolean
    Dim intMensaje As Integer
    ''' <summary>
    ''' Declared As Object, so it can hold any value, including a boxed enum result. Any member
    ''' access on it is late-bound.
    ''' </summary>
    Dim Respuesta As Object
    Dim bolError As Boolean 'Variable que indica si hubo error al consultar o grabar
    Dim bolExisteGpo As Boolean
    Dim bolExisteAge As Boolean
    Dim intI As Integer
    Dim strTemporal As String
    Dim strGrupo As String
    ''' <summary>
    ''' An array declared with empty parentheses is Nothing until ReDim or an assignment gives it a
    ''' size. Indexing it before then throws a NullReferenceException. The same holds for ctrlSel,
    ''' ctrlMenu and intVal.
    ''' </summary>
    Dim MsgErr() As String
    Dim strZfac As String
    Dim strDirZalvirio As String
    Dim strDirFac As String
    ''' <summary>
    ''' Storing CheckBox references in this array does not display them. A check box appears only
    ''' once it is added to a container's Controls collection.
    ''' </summary>
    Dim ctrlSel() As System.Windows.Forms.CheckBox
    Dim intMax As Integer
    Dim strMax As String
    Dim strTipTer As String
    Dim strTipOpe As String
    Dim strClave As String

    ''' <summary>
    ''' These connections are separate from the group at the top of the class and follow the same
    ''' rule: each must be opened before its commands run.
    ''' </summary>
    Dim cnnBDCnt As SqlConnection
    Dim cnnBDCnt2 As SqlConnection
    Dim cnnBDCntNomCta As SqlConnection
    Dim cmdNomCta As SqlCommand
    Dim strNomCta As String
    Dim strCtaM123 As String
    Dim strCtaContab As String
    Dim strCtaContabX As String
    Dim strCtaContabY As String
    Dim strDescContab As String
    Dim strDesc As String
    Dim strDescX As String
    Dim strCtaContabAnt As String
    Dim staCnx As String
    Dim strCtaComp As String
    Dim strCtaCompX As String
    Dim strDescComp As String
    Dim strEdo As String
    Dim strChkRfc As String
    Dim strPdf As String
    Dim strPF As String
    Dim strCveGpo As String
    Dim strNomGpo As String
    Dim bolExisteNivInf As Boolean
    Dim bolExisteCnt As Boolean
    Dim bolExisteZon As Boolean
    Dim bolExisteBanSat As Boolean
    ''' <summary>
    ''' Decimal keeps base-ten digits exactly. For example, 0.1D + 0.2D equals exactly 0.3D, whereas
    ''' the same sum in Double is not exactly 0.3.
    ''' </summary>
    Dim intDias As Integer
    Dim decCre As Decimal
    Dim decDsc As Decimal

    ''' <summary>
    ''' This group and the next have no DataSet, so their results can only go through the reader or
    ''' be filled by the adapter into a table held somewhere else.
    ''' </summary>
    Dim dapCuenta As SqlDataAdapter
    Dim cmdCuenta As SqlCommand
    Dim darCuenta As SqlDataReader
    Dim strCuenta As String

    Dim dapNivInf As SqlDataAdapter
    Dim cmdNivInf As SqlCommand
    Dim darNivInf As SqlDataReader
    Dim strNivInf As String

    Dim intAut As Integer
    Dim intJ As Integer
    Dim intMaxOpc As Integer
    ''' <summary>
    ''' Array of the older MenuItem type. Its entries count as menu items only after they are added
    ''' to a menu's MenuItems collection.
    ''' </summary>
    Dim ctrlMenu() As System.Windows.Forms.MenuItem

    Dim dapCnt As SqlDataAdapter
    Dim darCnt As SqlDataReader
    Dim cmdCnt As SqlCommand
    Dim strClaveCnt As String
    Dim strPrm As String
    Dim strRfc As String
    Dim strVecDv As String
    Dim strDv As String
    Dim strCtaPag As String
    Dim strDes As String
    Dim strCve As String
    Dim strTipCmb As String
    Dim strEnvEma As String
    Dim strNom As String
    Dim strCveX As String
    Dim bolExiste As Boolean
    Dim bolOK As Boolean
    Dim bolExiCliRfc As Boolean
    Dim bolExiCliPdv As Boolean
    Dim intKI As Integer
    Dim intTot As Integer
    Dim intKJ As Integer
    Dim intRes As Integer
    ''' <summary>
    ''' Integer array that stays Nothing until it is sized. For example, ReDim intVal(4) creates
    ''' five elements, indexed 0 to 4, all set to 0.
    ''' </summary>
    Dim intVal() As Integer
    Dim intRegFis As Integer
    Dim intMetPag As Integer
    Dim intForPag As Integer
    Dim intC As Integer
    Dim intTipCmb As Integer
    Dim intUsoCfdi As Integer
    Dim intTabIva As Integer
    ''' <summary>
    ''' Holds a reference to one row of a table. If that row is removed from its table, its RowState
    ''' becomes Detached.
    ''' </summary>
    Dim dr1 As DataRow
    Dim strDom As String
    Dim strCol As String
    Dim strCp As String
    Dim strTel As String
    Dim strCel As String
    Dim strEma As String
    Dim strCveCiu As String
    Dim strNum As String
    Dim strRegFis As String
    Dim strFechaG As String
    Dim strStaCre As String
    Dim strVecCli As String
    Dim strDia As String
    Dim strNip As String
    Dim decLimCreMes As Decimal
    ''' <summary>
    ''' Decimal, like decCre and decDsc above, so amounts in it stay exact in base ten.
    ''' </summary>
    Dim decIva As Decimal
    Dim bolVez As Boolean
    Dim bolExiCliOpe As Boolean
    Dim bolExiCliRfcCredRango As Boolean
    Dim intDiaSem As Integer
    Dim intDiasF As Integer
    Dim intFrecuencia As Integer
    Dim intCveIva As Integer
    Dim strHabCre As String
    Dim strStaFacSem As String
    Dim strLin1 As String
    Dim strLin2 As String
    Dim strLin3 As String
    Dim strLin4 As String
    Dim strTabDiasF As String
    Dim strCiuX As String
    Dim strEdoX As String
    Dim strPaiX As String
    Dim strCiu As String
    Dim strPai As String
    Dim strCiudadX As String
    Dim bolFacCredRang As Boolean
    Dim bolGrabarOk As Boolean
    ''' <summary>
    ''' Nothing until created. Its ShowDialog returns DialogResult.OK only when the user confirms a
    ''' file, and any other result means no file was chosen.
    ''' </summary>
    Dim opfExplorador As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A stream returned by a dialog's OpenFile keeps the file open until Close or Dispose is
    ''' called on it.
    ''' </summary>
    Dim stmRuta As System.IO.Stream
    Dim strTxt As String
    Dim strLinea As String
    Dim strPathDocs As String
    Dim intKont As Integer
    Dim intAlt As Integer
    Dim intPriReg As Integer
    Dim strNumCli As String
    Dim strNomCli As String
    ''' <summary>
    ''' Reference field that must be assigned an instance before it is used, like claExhibeLogo.
    ''' </summary>
    Dim claRegSeg As claseRegistraSeguridad
#End Region
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Container for non-visual components. Disposing it disposes every component that was added to
    ''' it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents allows methods on this form to handle these controls' events through Handles
    ''' clauses. Assigning a different control to one of these fields moves those handlers to the
    ''' new instance.
    ''' </summary>
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Calling SetError on an ErrorProvider with a message shows an icon and tooltip beside the
    ''' given control. The icon stays until the error for that control is cleared.
    ''' </summary>
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ctxtNombre As ControlTextBoxStringNup.clase_TextBoxStringNup
    ''' <summary>
    ''' ContextMenu and MenuItem are the older Windows Forms menu types. cmsRfc, cmsCorp and cmsGpo
    ''' further down use the newer ContextMenuStrip type, and the two kinds attach to a control
    ''' through different properties, ContextMenu and ContextMenuStrip.
    ''' </summary>
    Friend WithEvents cmnuCiu As System.Windows.Forms.ContextMenu
    Friend WithEvents mncCiu As System.Windows.Forms.MenuItem
    Friend WithEvents mncAltaCiudades As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DataGrid, as opposed to a DataGridView, lays out its columns through TableStyles.
    ''' </summary>
    Friend WithEvents grdSel As System.Windows.Forms.DataGrid
    Friend WithEvents txtDom As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtFol As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCur As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtEma As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtFax As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtTel As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCp As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCiu As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents lblCiu As System.Windows.Forms.Label
    Friend WithEvents txtCol As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtRfc As ControlTextBoxStringNup.clase_TextBoxStringNup
    Friend WithEvents txtNom As ControlTextBoxString.clase_TextBoxString
    ''' <summary>
    ''' A table style applies only when its MappingName matches the name of the table bound to the
    ''' grid. With any other name, the grid falls back to its default columns.
    ''' </summary>
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmnuGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltGpo As System.Windows.Forms.MenuItem
    Friend WithEvents fraCtaContab As System.Windows.Forms.GroupBox
    Friend WithEvents fraCta2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSub3 As System.Windows.Forms.Label
    Friend WithEvents lblSub2 As System.Windows.Forms.Label
    Friend WithEvents lblSub1 As System.Windows.Forms.Label
    Friend WithEvents lblMayor As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fraCta As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fraCuenta As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Four plain TextBox controls. The set from txtCc1x to txtcc4x further down mirrors them.
    ''' </summary>
    Friend WithEvents txtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2 As System.Windows.Forms.TextBox
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents cmnCtaContab As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCatCta As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltaCtaContab As System.Windows.Forms.MenuItem
    Friend WithEvents fraCom As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCc1x As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so txtcc4x is the same field however its
    ''' capitalization is written in code.
    ''' </summary>
    Friend WithEvents txtcc4x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc3x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc2x As System.Windows.Forms.TextBox
    Friend WithEvents fraCom2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSub3x As System.Windows.Forms.Label
    Friend WithEvents lblSub2x As System.Windows.Forms.Label
    Friend WithEvents lblSub1x As System.Windows.Forms.Label
    Friend WithEvents lblMayorx As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmnuCtaComp As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCatComp As System.Windows.Forms.MenuItem
    Friend WithEvents fraCtaContabx As System.Windows.Forms.GroupBox
    Friend WithEvents fraCuentaX As System.Windows.Forms.GroupBox
    Friend WithEvents xCve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents xDes As DataGridTextBoxColumnNoActiveCell
    ''' <summary>
    ''' Images in an ImageList are referenced by index or key. Removing or reordering images shifts
    ''' which image each index points to.
    ''' </summary>
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents cmnuCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mncCli As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while nothing is selected, so code that
    ''' reads the choice must allow for that.
    ''' </summary>
    Friend WithEvents cmbPre As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDsc As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents mnuAsgNumCli As System.Windows.Forms.MenuItem
    Friend WithEvents txtDias As System.Windows.Forms.TextBox
    Friend WithEvents txtCre As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtZon As System.Windows.Forms.TextBox
    Friend WithEvents lblZon As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmnuZon As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConZon As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltZon As System.Windows.Forms.MenuItem
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNomCom As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNum As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtCC As ControlTextBoxString.clase_TextBoxString
    ''' <summary>
    ''' ToolStripMenuItem entries raise Click on their own. Each of the strips here needs its own
    ''' handlers for its items.
    ''' </summary>
    Friend WithEvents cmsRfc As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsRfcNac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsRfcExt As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Checked is False until the user ticks the box or code sets it. CheckedChanged fires whenever
    ''' the value changes, including changes made by code.
    ''' </summary>
    Friend WithEvents chkRfc As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblCorp As System.Windows.Forms.Label
    Friend WithEvents cmsCorp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarGruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaDeGruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsGpo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents txtCorp As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtCtaPag As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Like cmbPre, these combo boxes report SelectedIndex -1 until an item is chosen or set from
    ''' code.
    ''' </summary>
    Friend WithEvents cmbMetPag As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbForPag As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
