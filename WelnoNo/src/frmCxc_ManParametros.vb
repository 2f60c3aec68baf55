' Declares one part of a partial Windows Forms class: the controls placed on the form and the
' class-level fields its members share. Each control is declared Friend WithEvents. Friend lets
' code elsewhere in the same assembly reach it, and WithEvents lets a method in any part of the
' class attach to its events with a Handles clause. Fields declared with Dim at class level are
' private to the class and last as long as the form instance, so a value one method leaves in a
' field is the value the next method reads. The Imports here apply only to this file, so other
' parts of the partial class need their own Imports to name those members without qualification.
Imports System.Data
Imports System.Data.SqlClient
Imports dllActualizaSsKey.ActualizaSsKey
Imports dllActualizaSsDat.ActualizaSsDat
Imports dllActualizaBDCxc
Imports dllActualizaBDCnt
Imports dllActualizaBDOpe
Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip, ErrorProvider and ImageList are components rather than controls. They attach text,
    ''' error icons or images to other controls instead of drawing themselves on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkIntCnt As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ErrorProvider shows an icon beside a control once SetError gives that control a non-empty
    ''' message, and passing an empty message to SetError removes the icon.
    ''' </summary>
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' ContextMenu and MenuItem are the older menu classes. A control shows one only through its
    ''' ContextMenu property, which is separate from the ContextMenuStrip property used by
    ''' cmsCatCtay further down.
    ''' </summary>
    Friend WithEvents cmnTipPol As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuConTipPol As System.Windows.Forms.MenuItem
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents cmnuConGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuGpo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuSel As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSel As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' CheckBox.Checked reports only checked or unchecked. If ThreeState is turned on, CheckState
    ''' is the property that shows the Indeterminate state.
    ''' </summary>
    Friend WithEvents chkExhEdoCta As System.Windows.Forms.CheckBox
    Friend WithEvents cmnuConCatCen As System.Windows.Forms.MenuItem
    Friend WithEvents fraCta As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fraCuenta As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Three sets of four text boxes follow (no suffix, x and y), and each set has its own
    ''' description label and context menu declared beside it. Changes made to one set therefore do
    ''' not carry over to the other two.
    ''' </summary>
    Friend WithEvents txtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2 As System.Windows.Forms.TextBox
    Friend WithEvents cmnuCatCta As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCatCta As System.Windows.Forms.MenuItem
    Friend WithEvents cmnTipPol2 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConTipPol2 As System.Windows.Forms.MenuItem
    Friend WithEvents chkCancPol As System.Windows.Forms.CheckBox
    Friend WithEvents chkBorPol As System.Windows.Forms.CheckBox
    Friend WithEvents chkExhRec As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoBorDocPag As System.Windows.Forms.CheckBox
    Friend WithEvents cmnBan As System.Windows.Forms.ContextMenu
    Friend WithEvents chkPagMul As System.Windows.Forms.CheckBox
    Friend WithEvents chkPagMay As System.Windows.Forms.CheckBox
    Friend WithEvents chkImpRec As System.Windows.Forms.CheckBox
    Friend WithEvents chkImpPol As System.Windows.Forms.CheckBox
    Friend WithEvents chkPagCom As System.Windows.Forms.CheckBox
    Friend WithEvents chkLey As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoNom As System.Windows.Forms.CheckBox
    Friend WithEvents chkSolNum As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoCalc As System.Windows.Forms.CheckBox
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblDescX As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCc1x As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4x As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3x As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2x As System.Windows.Forms.TextBox
    Friend WithEvents cmnuCatCtax As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCatCtax As System.Windows.Forms.MenuItem
    Friend WithEvents chkNoCnt As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnaPol As System.Windows.Forms.CheckBox
    Friend WithEvents chkJr As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblDesY As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCc1y As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4y As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3y As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2y As System.Windows.Forms.TextBox
    Friend WithEvents cmsCatCtay As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' VB identifiers may contain accented letters, so this name must be written with the same
    ''' letters wherever it is referenced.
    ''' </summary>
    Friend WithEvents ConsultarCatálogoDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkHabAnt As System.Windows.Forms.CheckBox
    Friend WithEvents chkAplIva As System.Windows.Forms.CheckBox
    Friend WithEvents chkHabCapIva As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoValFolFis As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmaZon As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoTotEdoCta As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoMov As System.Windows.Forms.CheckBox
    Friend WithEvents chkHabRec As System.Windows.Forms.CheckBox
    Friend WithEvents AudMov As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkEsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkActNom As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtInstRfc As System.Windows.Forms.TextBox
    Friend WithEvents lblLoc As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumLoc As System.Windows.Forms.Label
    Friend WithEvents lblNombreLoc As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnLoc As System.Windows.Forms.Button
    Friend WithEvents chkLicAlt As System.Windows.Forms.CheckBox
    Friend WithEvents lblLicAlt As System.Windows.Forms.Label
    ''' <summary>
    ''' This field's type comes from a separate control library, so the designer can load the form
    ''' only when that library is referenced.
    ''' </summary>
    Friend WithEvents txtLicAlt As ControlTextBoxEntero.clase_TextBoxEntero
    Friend WithEvents label25 As System.Windows.Forms.Label
    Friend WithEvents txtRec As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons in the same container exclude each other, so checking rad1 clears rad2
    ''' automatically when both sit in the same group box or panel.
    ''' </summary>
    Friend WithEvents rad2 As System.Windows.Forms.RadioButton
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPolCar As System.Windows.Forms.TextBox
    Friend WithEvents lblPolCar As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIva As System.Windows.Forms.TextBox
    Friend WithEvents txtPolAbo As System.Windows.Forms.TextBox
    Friend WithEvents lblPolAbo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PicLogoBanco As System.Windows.Forms.PictureBox
    Friend WithEvents txtBan As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fraDiasRot As System.Windows.Forms.GroupBox
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblSel As System.Windows.Forms.Label
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTca As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDig As System.Windows.Forms.TextBox
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents txtSel As System.Windows.Forms.TextBox
    Friend WithEvents txtForFac As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripButton raises its own Click event. The ToolBarButton fields above do not; they
    ''' report clicks through the ButtonClick event of the ToolBar that holds them.
    ''' </summary>
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AltaLocToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransferirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AuditarCxcToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RegistrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AuditarFacToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents panCnt As System.Windows.Forms.Panel
    Friend WithEvents lblBDCnt As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkFiltro As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegTod As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each SqlDataReader keeps its connection busy until Close is called. On a SqlConnection
    ''' without multiple active result sets, no second command can run while one of these readers is
    ''' open. Because these readers are kept at class scope, a reader that one method leaves open is
    ''' still open when another method runs.
    ''' </summary>
    Dim darCxc As SqlClient.SqlDataReader
    Dim strRfc As String
    Dim darRfc As SqlDataReader
    Dim strDoc As String
    Dim darDoc As SqlClient.SqlDataReader
    Dim strCdx As String
    Dim strTip As String
    Dim darTip As SqlClient.SqlDataReader
    Dim strCli As String
    Dim darCli As SqlClient.SqlDataReader
    Dim strLoc As String
    Dim darCuenta As SqlDataReader
    Dim strCuenta As String
    Dim darNivInf As SqlDataReader
    Dim strNivInf As String
    Dim darCnt As SqlDataReader
    Dim darBan As SqlDataReader
    Dim strBan As String
    Dim darGpo As SqlDataReader
    Dim strGpo As String
    Dim darSel As SqlDataReader
    Dim strSel As String
    Dim darAlm As SqlDataReader
    Dim strAlm As String
    Dim darIva As SqlDataReader
    Dim strIva As String
    Dim darTipPol As SqlDataReader
    Dim strTipPol As String
    Dim strPrm As String

    Dim strDatos As String
    Dim intColor As Integer
    Dim strVecRep As String
    Dim strVecSup As String
    ''' <summary>
    ''' Decimal keeps base-ten fractions exact. For example, 0.16 multiplied by 100.00 gives exactly
    ''' 16.00, without the binary rounding error that Double would introduce.
    ''' </summary>
    Dim decIva As Decimal
    Dim decTca As Decimal
    Dim strCon As String

    Dim strDep As String
    Dim strDes As String

    Dim strAlmacen As String
    Dim strGpoDes As String
    Dim strSelDes As String

    Dim strLocX As String
    Dim decUsoher As Decimal
    Dim decInd As Decimal
    ''' <summary>
    ''' These flags start False for each new form instance and keep the last value assigned to them.
    ''' A flag that is not reset before a new lookup still reports the result of the previous
    ''' lookup.
    ''' </summary>
    Dim bolExisteRegistro As Boolean
    Dim bolExisteAlm As Boolean
    Dim bolExisteIva As Boolean
    Dim bolExisteTipPol As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolExisteSel As Boolean
    Dim bolExisteBan As Boolean
    ''' <summary>
    ''' Loop counters held at class scope are shared by every method. If a method looping on intI
    ''' calls another method that also uses intI, the inner method overwrites the outer method's
    ''' position.
    ''' </summary>
    Dim intI As Integer
    Dim intJ As Integer
    Dim intFor As Integer
    Dim strLbl As String

    Dim staCnx As String
    Dim strArchivo As String

    Dim strPF As String
    ''' <summary>
    ''' An Image holds unmanaged GDI+ resources. If this field is replaced without calling Dispose
    ''' on the old image, that memory is held until finalization.
    ''' </summary>
    Dim imgLogo As System.Drawing.Image

    Dim strCtaContab As String
    Dim strNomCta As String              'Cadena que almacena el nombre de la cuenta
    Dim strCtaM123 As String
    Dim strDesc As String

    Dim strCtaContabAnt As String
    Dim strCtaContabX As String

    Dim strClave As String
    Dim strTipoPol As String
    Dim strNomTipoPol As String
    Dim strMsg As String

    Dim strVecSeg As String
    Dim strSis As String
    Dim strSuc As String

    Dim bolExisteCnt As Boolean
    Dim bolExisteNivInf As Boolean

    ''' <summary>
    ''' Declared as Object, this field can hold any value. With Option Strict Off, member calls made
    ''' on it are late-bound and resolved at run time.
    ''' </summary>
    Dim Respuesta As Object
    Dim strTxt As String

    Dim strMsgLog As String
    Dim strCveDoc As String
    Dim strCveCli As String
    Dim strCveCdx As String
    Dim strNat As String
    Dim strCveAnt As String


    Dim strNom As String
    ''' <summary>
    ''' VB identifiers are case-insensitive, so strfechaG and a reference spelled strFechaG name the
    ''' same field, which is distinct from strFechaG2.
    ''' </summary>
    Dim strfechaG As String
    Dim strFechaG2 As String
    Dim strCveTip As String

    Dim bolErr As Boolean
    Dim bolExiste As Boolean
    Dim strFec As Boolean
    ''' <summary>
    ''' Date fields start at midnight on 1 January of year 1. An unassigned field therefore compares
    ''' earlier than any real date.
    ''' </summary>
    Dim datFec As Date
    Dim datFec2 As Date

    ''' <summary>
    ''' Decimal fields start at 0 for each form instance.
    ''' </summary>
    Dim decDeb As Decimal
    Dim decLimCre As Decimal
    Dim decTcax As Decimal
    ''' <summary>
    ''' VB checks integer overflow unless the project turns it off. For example, adding 1 to one of
    ''' these fields while it holds 2147483647 throws an OverflowException instead of wrapping to a
    ''' negative value.
    ''' </summary>
    Dim intDias As Integer
    Dim intMax As Integer
    Dim intRef As Integer
    Dim intFol As Integer

End Class
End Namespace
