Imports System.Data.SqlClient
Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCxc_MovimientosMult
    Inherits System.Windows.Forms.Form

#Region "Declaracion de Variables de la clase"

    ''' <summary>
    ''' Builds the controls through InitializeComponent. Event handlers and helpers on this form
    ''' read those controls, so nothing that touches them can run before this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only when disposing is True. The base class Dispose
        ' runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The validation routines show messages beside a control through ErrorProv. Setting an empty
    ''' string clears the icon, which is why each check sets "" when it passes.
    ''' </summary>
    Dim WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Dim WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmnuIva As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConIva As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltIva As System.Windows.Forms.MenuItem
    Friend WithEvents lblDom As System.Windows.Forms.Label

    '---------------------- Area de Declaración --------------------'
    Dim cnnBDOpeCli As New SqlConnection
    ''' <summary>
    ''' Each lookup routine gets its own connection object. A nested read, such as Leer_Ciudad
    ''' inside Leer_Cli or Leer_Nat inside Leer_Tip, can then open a second connection while the
    ''' outer reader still holds the first. Each routine sets ConnectionString again before Open
    ''' because its Finally disposes the object.
    ''' </summary>
    Dim cnnBDCxcTip As New SqlConnection
    Dim cnnBDCxcNat As New SqlConnection
    Dim cnnBDCxcDoc As New SqlConnection
    Dim cnnBDOpeCiu As New SqlConnection
    Dim cnnBDOpeCdx As New SqlConnection
    ''' <summary>
    ''' Exhibe_Saldos2, Grabar_DocCdx and the print handler all use this connection. Each one closes
    ''' it in Finally, so their calls must not overlap.
    ''' </summary>
    Dim cnnBDCxcCdx As New SqlConnection
    Dim cnnBDCnt As New SqlConnection

    ''' <summary>
    ''' The print handler replaces this view and hands it to the report form through modDataView.
    ''' </summary>
    Dim davCdx As DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim strCdx As String

    ''' <summary>
    ''' Registra_EnGrid2 adds the accounting lines to this view. It must be assigned before
    ''' Crear_PolizaContab runs. Otherwise AddNew fails and the Catch shows the message.
    ''' </summary>
    Dim davCdx2 As DataView

    Dim dapDoc As New SqlDataAdapter
    Dim cmdDoc As New SqlCommand
    Dim darDoc As SqlDataReader
    ''' <summary>
    ''' Leer_Doc runs whatever SQL this field holds, and Grabar_DocCdx overwrites it with INSERT
    ''' text. A SELECT must therefore be assigned just before each Leer_Doc call.
    ''' </summary>
    Dim strDoc As String

    Dim dapCiudades As New SqlDataAdapter
    Dim darCiudades As SqlDataReader
    Dim cmdCiudades As New SqlCommand
    Dim strCiudades As String

    Dim strDatos As String
    ''' <summary>
    ''' Exhibe_Saldos2 and Grabar_DocCdx both reuse this command field. Each replaces it with New
    ''' SqlCommand and disposes it in Finally.
    ''' </summary>
    Dim cmdDatos As New SqlCommand

    Dim dapCli As New SqlDataAdapter
    Dim cmdCli As New SqlCommand
    ''' <summary>
    ''' Leer_Cli and Exhibe_Saldos2 share this reader. Exhibe_Saldos2 reuses it for the SUM query
    ''' after Leer_Cli has closed it.
    ''' </summary>
    Dim darCli As SqlDataReader
    Dim strCli As String

    Dim dapNat As New SqlDataAdapter
    Dim cmdNat As New SqlCommand
    Dim darNat As SqlDataReader
    Dim strNat As String

    Dim dapTip As New SqlDataAdapter
    Dim cmdTip As New SqlCommand
    Dim darTip As SqlDataReader
    Dim strTip As String

    ''' <summary>
    ''' Leer_Tip sets this field, where "0" is a charge and "1" a credit. Leer_Nat filters by it,
    ''' Crear_PolizaContab chooses its branch from it, and Grabar_DocCdx stores it as CxcCdx_Nat.
    ''' </summary>
    Dim strNatu As String
    ''' <summary>
    ''' This is the input to Valida_campoComilla, which reports a single quote through bolError.
    ''' </summary>
    Dim strTemporal As String
    Dim strCiu As String
    Dim strClave As String
    Dim strClaveA As String
    Dim strNum As String
    ''' <summary>
    ''' This is the document number for the advance. cmbNumA offers only "00".
    ''' </summary>
    Dim strNumA As String
    Dim strNumTem As String
    ''' <summary>
    ''' The print handler filters vwCdx by this document, so it must name the last document recorded
    ''' before printing.
    ''' </summary>
    Dim strDocX As String
    Dim strDesc As String
    Dim strMsg As String
    ''' <summary>
    ''' Both inserts pass these dates as strings. AddWithValue then sends text, and the server
    ''' converts it to the column type.
    ''' </summary>
    Dim strFechaG, strFechaG2 As String

    Dim strCtaAlm As String
    Dim strCtaIva As String
    ''' <summary>
    ''' Leer_Cli fills the customer accounts and names from OpeCli columns 16 to 19.
    ''' Inicializar_camposTxt clears them for each new capture.
    ''' </summary>
    Dim strCtaCli, strCtaCli2, strNomAlm, strNomIva, strNomCli, strNomCli2 As String
    ''' <summary>
    ''' These hold the current accounting line. Crear_PolizaContab sets them before each
    ''' Registra_EnGrid2 call, and Registra_EnGrid2 copies them into the row.
    ''' </summary>
    Dim strCta, strNom, strRef, strCon As String

    ''' <summary>
    ''' The value "1" or "0" comes from Conexion_a_Contabilidad and is copied to modStaCnx.
    ''' ValidaCtaContab reads modStaCnx.
    ''' </summary>
    Dim staCnx As String
    Dim strClavePol As String

    ''' <summary>
    ''' The array has eleven slots, 0 to 10, and Msg_Error fills only slots 0 to 7.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim strCtaContabTip As String
    Dim strNomCtaContabTip As String
    Dim strCtaCompTip As String
    Dim strNomCtaCompTip As String
    Dim strCtaContab As String

    Dim intMensaje As Integer
    ''' <summary>
    ''' These loop counters are fields. Autoriza_opcion reads intJ as its index into ctrlMenu while
    ''' the loop in Autoriza_Opciones is still running.
    ''' </summary>
    Dim intI As Integer
    Dim intJ As Integer
    Dim intDoc As Integer
    Dim intDocs As Integer
    Dim intDocum As Integer
    ''' <summary>
    ''' Leer_Cli sets this from OpeCli column 22. dtpVen_ValueChanged overwrites it with the days
    ''' between the two dates.
    ''' </summary>
    Dim intDias As Integer
    ''' <summary>
    ''' cmbNum_SelectedIndexChanged builds the description only while this is 1.
    ''' </summary>
    Dim intLoad As Integer

    Dim decLimCre As Decimal
    Dim decImp As Decimal
    Dim decImpA As Decimal
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decSal As Decimal
    Dim decDis As Decimal
    Dim decVta As Decimal
    Dim decIva As Decimal
    Dim decDeb As Decimal
    Dim decHab As Decimal
    Dim decDif As Decimal
    Dim decCgo As Decimal
    Dim decTca As Decimal

    Dim bolExisteDoc As Boolean
    ''' <summary>
    ''' Registra_EnGrid2 appends a row only while this is True and sets it True again after every
    ''' call.
    ''' </summary>
    Dim bolNuevoCdx As Boolean
    Dim bolError As Boolean
    Dim bolExisteCli As Boolean
    Dim bolExisteCiu As Boolean
    Dim bolExisteNat As Boolean
    Dim bolExisteTip As Boolean

    ''' <summary>
    ''' This is declared without a type, so it holds the DialogResult boxed as Object. Only case 1
    ''' of Exhibe_mensaje sets it.
    ''' </summary>
    Dim Respuesta

    Dim strPf As String
    ''' <summary>
    ''' This folder is appended to strPf to build the path of the program launched from the
    ''' fiscal-folio menu.
    ''' </summary>
    Dim strDirZalvirio As String = "\Sistemas SIERRA"

    Dim datFec As Date
    Dim datVen As Date
    Dim datTem As Date

    Dim intAut As Integer
    ''' <summary>
    ''' The loop in Autoriza_Opciones runs to this count. ctrlMenu has slots 0 to 2, and slot 0 is
    ''' left unused.
    ''' </summary>
    Dim intMaxOpc As Integer = 2
    Dim ctrlMenu(2) As MenuItem
#End Region

#Region "Procedimientos"
    'Opciones en menú principal
    Private Sub Carga_controles()
        ' This must run before Autoriza_Opciones. Otherwise ctrlMenu(intJ) is Nothing and setting
        ' Enabled throws.
        ctrlMenu(1) = mnuAltCli
        ctrlMenu(2) = mnuAltTip
    End Sub
    Private Sub Autoriza_Opciones()
        ' Menu slot 1 reads character 3 of modOpciones and slot 2 reads character 4. For example,
        ' "0010" enables mnuAltCli and disables mnuAltTip.
        For intJ = 1 To intMaxOpc
            Select Case intJ
                Case 1              '"Altas de clientes"
                    intAut = 3
                    Call Autoriza_opcion()
                Case 2              '"Altas de tipos de movimiento"
                    intAut = 4
                    Call Autoriza_opcion()
            End Select
        Next
    End Sub
    Private Sub Autoriza_opcion()
        ' Mid returns "" when modOpciones is shorter than intAut, so a short string disables the
        ' option.
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub
    'Número de documentos (cargos): 01 a 99
    Private Sub Cargar_cmbNum()
        cmbNum.Items.Clear()
        For intI = 1 To 99
            ' The number is left-padded to two digits. For 7, StrDup(1, "0") gives "07". For 42,
            ' StrDup(0, "0") gives "", so the result is "42". The loop stops at 99, so the pad
            ' count never goes below zero.
            cmbNum.Items.Add(StrDup(2 - Len(intI.ToString), "0") & intI.ToString)
        Next
    End Sub
    'Número del anticipo: 00, para no chocar con los cargos 01 en adelante
    Private Sub Cargar_cmbNumA()
        cmbNumA.Items.Clear()
        ' Inicializar_camposTxt sets SelectedIndex to 0, which relies on this single item.
        cmbNumA.Items.Add("00")
    End Sub
    'Días entre vencimientos: 1 a 365
    Private Sub Cargar_cmbDias()
        cmbDias.Items.Clear()
        ' Index i - 1 holds "i". dtpVen_ValueChanged relies on this when it selects intDias - 1.
        For intI = 1 To 365
            cmbDias.Items.Add(intI.ToString)
        Next
    End Sub
    Private Sub Conexion_a_Contabilidad()
        ' An empty result means the test connection opened. Any other result is the error text.
        If PruebaConexion_BDCnt() <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada.  " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Activada.  " & vbCr & modstrBDCnt)
            staCnx = "1"
            modIntCnx = 1
            mIntCnt = 1
            lblBDCnt.ForeColor = Color.Green
        End If

        ' This check runs after the connection test, so a "0" in the first character of modVecCxc
        ' switches the interface off even when the connection succeeded.
        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " & vbCr & modstrBDCnt)
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        End If
        ' ValidaCtaContab reads modStaCnx and requires a customer account only when it is "1".
        modStaCnx = staCnx
    End Sub
    'Cargos, abonos, saldo, límite y disponible del cliente
    Private Sub Exhibe_Saldos2()
        ' The totals are reset first, so a failed query shows zeros and not the previous
        ' customer's totals.
        decCar = 0
        decAbo = 0
        Try
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            ' An aggregate without GROUP BY returns one row even when no movement matches. The
            ' sums are then NULL, which the IsDBNull checks turn into zero.
            cmdDatos = New SqlCommand("SELECT SUM(aDeb), SUM(aHab) FROM vwCdx WHERE aCli = @Cli", cnnBDCxcCdx)
            cmdDatos.Parameters.AddWithValue("@Cli", txtCli.Text.Trim)
            darCli = cmdDatos.ExecuteReader
            If darCli.Read Then
                If Not IsDBNull(darCli(0)) Then decCar = CDec(darCli(0))
                If Not IsDBNull(darCli(1)) Then decAbo = CDec(darCli(1))
            End If
            darCli.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdDatos.Dispose()
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
        End Try
        ' Balance is charges minus credits, and available is limit minus balance. With 5,000.00 in
        ' charges, 1,200.00 in credits and a 10,000.00 limit, the balance is 3,800.00 and 6,200.00
        ' is available. decLimCre comes from the last Leer_Cli, so that call must have read the
        ' same customer.
        decSal = decCar - decAbo
        decDis = decLimCre - decSal
        lblCar.Text = Format(decCar, "#,##0.00")
        lblAbo.Text = Format(decAbo, "#,##0.00")
        lblSal.Text = Format(decSal, "#,##0.00")
        lblLim.Text = Format(decLimCre, "#,##0.00")
        lblDis.Text = Format(decDis, "#,##0.00")
    End Sub
    'Graba un cargo: documento strClave (txtDoc + strNumTem) en CxcDoc y su movimiento en CxcCdx
    Private Sub Grabar_Doc()
        Try
            ' CDec accepts the "#,##0.00" text written by txtImp_KeyDown. Text it cannot convert
            ' becomes 0, and that amount is still saved.
            decImp = CDec(txtImp.Text)
        Catch ex As Exception
            decImp = 0
        End Try
        ' The caller must set strNumTem and strDesc before this call.
        Grabar_DocCdx(txtDoc.Text.Trim, strNumTem, decImp, strDesc)
    End Sub
    'Graba el anticipo: documento txtDocA + strNumA en CxcDoc y su movimiento en CxcCdx
    Private Sub Grabar_DocA()
        Try
            decImpA = CDec(txtImpA.Text)
        Catch ex As Exception
            decImpA = 0
        End Try
        Grabar_DocCdx(txtDocA.Text.Trim, strNumA, decImpA, txtDesA.Text.Trim)
    End Sub
    ''' <summary>
    ''' Both inserts run on one open connection with no transaction. If the CxcCdx insert fails, the
    ''' CxcDoc row already written stays.
    ''' </summary>
    Private Sub Grabar_DocCdx(ByVal strDocG As String, ByVal strNumG As String, ByVal decImpG As Decimal, ByVal strDesG As String)
        Try
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            'Documento
            strDoc = "INSERT INTO CxcDoc (CxcDoc_Cve,CxcDoc_Doc,CxcDoc_Num,CxcDoc_Cli,CxcDoc_Nom,CxcDoc_Imp,CxcDoc_Lim," & _
                     "CxcDoc_Fec,CxcDoc_Ven,CxcDoc_Tca,CxcDoc_Tip,CxcDoc_Pol,CxcDoc_Erp,CxcDoc_Ref) VALUES " & _
                     "(@Cve,@Doc,@Num,@Cli,@Nom,@Imp,@Lim,@Fec,@Ven,@Tca,@Tip,@Pol,@Erp,@Ref)"
            cmdDatos = New SqlCommand(strDoc, cnnBDCxcCdx)
            cmdDatos.Parameters.AddWithValue("@Cve", strClave.Trim)
            cmdDatos.Parameters.AddWithValue("@Doc", strDocG)
            cmdDatos.Parameters.AddWithValue("@Num", strNumG)
            cmdDatos.Parameters.AddWithValue("@Cli", txtCli.Text.Trim)
            cmdDatos.Parameters.AddWithValue("@Nom", lblCli.Text.Trim)
            cmdDatos.Parameters.AddWithValue("@Imp", decImpG)
            cmdDatos.Parameters.AddWithValue("@Lim", decLimCre)
            cmdDatos.Parameters.AddWithValue("@Fec", strFechaG)
            cmdDatos.Parameters.AddWithValue("@Ven", strFechaG2)
            cmdDatos.Parameters.AddWithValue("@Tca", decTca)
            cmdDatos.Parameters.AddWithValue("@Tip", txtTip.Text.Trim)
            ' Concatenating "" turns a Nothing field into an empty string, so the parameter always
            ' has a value.
            cmdDatos.Parameters.AddWithValue("@Pol", strClavePol & "")
            cmdDatos.Parameters.AddWithValue("@Erp", "CXC")
            cmdDatos.Parameters.AddWithValue("@Ref", 0)
            cmdDatos.ExecuteNonQuery()
            cmdDatos.Dispose()
            'Movimiento (cargo)
            strCdx = "INSERT INTO CxcCdx (CxcCdx_Cve,CxcCdx_Doc,CxcCdx_Num,CxcCdx_Cli,CxcCdx_Nom,CxcCdx_Nat,CxcCdx_Deb,CxcCdx_Hab," & _
                     "CxcCdx_Fec,CxcCdx_Ven,CxcCdx_Des,CxcCdx_Tca,CxcCdx_Tip,CxcCdx_Pol,CxcCdx_Ban,CxcCdx_Fol) VALUES " & _
                     "(@Cve,@Doc,@Num,@Cli,@Nom,@Nat,@Deb,@Hab,@Fec,@Ven,@Des,@Tca,@Tip,@Pol,@Ban,@Fol)"
            cmdDatos = New SqlCommand(strCdx, cnnBDCxcCdx)
            cmdDatos.Parameters.AddWithValue("@Cve", strClave.Trim)
            cmdDatos.Parameters.AddWithValue("@Doc", strDocG)
            cmdDatos.Parameters.AddWithValue("@Num", strNumG)
            cmdDatos.Parameters.AddWithValue("@Cli", txtCli.Text.Trim)
            cmdDatos.Parameters.AddWithValue("@Nom", lblCli.Text.Trim)
            cmdDatos.Parameters.AddWithValue("@Nat", strNatu)
            ' The amount always goes to the debit column with a zero credit, whatever strNatu
            ' holds. The nature is recorded only in @Nat.
            cmdDatos.Parameters.AddWithValue("@Deb", decImpG)
            cmdDatos.Parameters.AddWithValue("@Hab", 0D)
            cmdDatos.Parameters.AddWithValue("@Fec", strFechaG)
            cmdDatos.Parameters.AddWithValue("@Ven", strFechaG2)
            cmdDatos.Parameters.AddWithValue("@Des", strDesG)
            cmdDatos.Parameters.AddWithValue("@Tca", decTca)
            cmdDatos.Parameters.AddWithValue("@Tip", txtTip.Text.Trim)
            cmdDatos.Parameters.AddWithValue("@Pol", strClavePol & "")
            cmdDatos.Parameters.AddWithValue("@Ban", "")
            cmdDatos.Parameters.AddWithValue("@Fol", 0)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            ' Err.Number and Err.Description are filled from the exception caught here.
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
        End Try
    End Sub
    'Descripción de los cargos con el documento y el número de documentos
    Private Sub Exhibe_Descripcion()
        ' Character 15 of modVecCxc chooses the short form. With lblTip "Venta", document "000123"
        ' and item "02", the short form is "Venta 000123/02", and the long form adds the customer
        ' name. cmbNum needs a selected item here, because SelectedItem.ToString throws on
        ' Nothing.
        If Mid(modVecCxc, 15, 1) = "1" Then
            txtDes.Text = lblTip.Text & " " & txtDoc.Text.Trim & "/" & cmbNum.SelectedItem.ToString
        Else
            txtDes.Text = lblTip.Text & " " & txtDoc.Text.Trim & "/" & cmbNum.SelectedItem.ToString & " " & lblCli.Text.Trim
        End If
    End Sub
#End Region

#Region "Eventos"
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        ' Inicializar_Campos disables every capture control, and only txtCli is enabled again
        ' here.
        Inicializar_Campos()
        ' New stays disabled until txtImp_KeyDown enables it again.
        NuevoToolStripButton.Enabled = False
        txtCli.Enabled = True : txtCli.Focus()
    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Proceso_GrabarCargosMultiples()
        Cursor.Current = Cursors.Default
    End Sub

    'Imprime los movimientos del último documento registrado (strDocX)
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' A new DataSet keeps rows from an earlier print or from Carga_FormatoCdx out of this
            ' report.
            dasCdx = New DataSet
            cnnBDCxcCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCxcCdx.Open()
            strCdx = "SELECT * FROM vwCdx WHERE aDoc = @Doc"
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCxcCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Doc", strDocX & "")
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            ' Rows are ordered by date and then by key.
            davCdx.Sort = "aFec, aCve"
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDCxcCdx.Close()
            cnnBDCxcCdx.Dispose()
        End Try
        Try
            ' The report form reads these module variables, so they must be set before ShowDialog.
            modFiltros = "Documento " & strDocX
            modDataView = davCdx
            modRep = 14
            Dim frm As New frmCxc_ImpReportes
            frm.ShowDialog()

            ' These values are set only after the report dialog closes, and Registra_seguridad
            ' reads them.
            strTipo = "R"
            strActividad = "Reporte: Cargos múltiples " & strDocX
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuConCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConCli.Click
        Dim oFrmDist As New frmCxc_ConsultaClientes
        oFrmDist.ShowDialog()
        ' An empty modClaveCli leaves txtCli unchanged and returns focus to it.
        If modClaveCli = "" Then
            txtCli.Focus()
        Else
            txtCli.Text = modClaveCli
        End If
    End Sub

    Private Sub mnuAltCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltCli.Click
        Dim oFrmDist As New frmCxc_AltaClientes
        oFrmDist.ShowDialog()
        txtCli.Focus()
    End Sub

    Private Sub mnuConTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConTip.Click
        modNat = 0
        Dim oFrmDist As New frmCxc_ConsultarTipos
        oFrmDist.ShowDialog()
        If modClaveTip = "" Then
            txtTip.Focus()
        Else
            txtTip.Text = modClaveTip
        End If
    End Sub

    Private Sub mnuAltTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltTip.Click
        Dim oFrmDist As New frmCxc_AltaTipos
        oFrmDist.ShowDialog()
        txtTip.Focus()
    End Sub

    'Sólo consulta: los cargos requieren un documento nuevo
    Private Sub mnuConDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConDoc.Click
        ' Nothing chosen in the dialog is copied back to the form.
        Dim oFrmDist As New frmCxc_ConsultarDocs
        oFrmDist.ShowDialog()
        txtImp.Focus()
    End Sub

    Private Sub ConsultarFolioFiscalUUIDCFDIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarFolioFiscalUUIDCFDIToolStripMenuItem.Click
        ' El sistema de facturación en modo consulta, como en frmCxc_Movimientos.
        Cursor.Current = Cursors.WaitCursor
        Try
            ' WaitForExit blocks this form until the launched program ends. Any exception,
            ' including a missing file, shows the not-installed message.
            System.Diagnostics.Process.Start(strPf & strDirZalvirio & "\Facturación Rfc\ZalvirioRfc.exe", "3").WaitForExit()
        Catch ex As Exception
            Beep()
            MessageBox.Show("No está instalado el sistema de facturación", "Software no instalado", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmbNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNum.SelectedIndexChanged
        ' The intLoad guard keeps the description from being built before the form has finished
        ' loading.
        If intLoad = 1 And txtDoc.Text <> "" Then Exhibe_Descripcion()
    End Sub

    'Días de crédito entre la fecha y el primer vencimiento
    Private Sub dtpVen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVen.ValueChanged
        Try
            ' The result is the number of days from dtpFec to dtpVen, and it is negative when the
            ' due date is earlier. From March 1 to March 31 it gives 30, which selects index 29,
            ' "30".
            intDias = DateAndTime.DateDiff(DateInterval.Day, dtpFec.Value.Date, dtpVen.Value.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Catch ex As Exception
            intDias = 0
        End Try
        ' Values of 0 or less, or above 365, leave the combo unchanged, but intDias keeps the
        ' computed number.
        If intDias > 0 And intDias <= cmbDias.Items.Count Then cmbDias.SelectedIndex = intDias - 1
    End Sub

    Private Sub txtDoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDoc.TextChanged
        ' The description is rebuilt only when the length equals modintDigDoc exactly.
        If Len(txtDoc.Text) = modintDigDoc Then
            ErrorProv.SetError(txtDoc, "")
            Exhibe_Descripcion()
        End If
    End Sub

    Private Sub txtDoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtDoc.Text) = 0 Then
                Beep()
                ErrorProv.SetError(txtDoc, "Debe indicar un número de documento")
                txtDoc.Focus()
            Else
                ' Zeros are added on the left up to modintDigDoc. With 6 digits, "123" becomes
                ' "000123". The new text raises TextChanged at full length, which rebuilds the
                ' description. StrDup needs a count of zero or more, so this relies on the text
                ' being no longer than modintDigDoc.
                txtDoc.Text = StrDup(modintDigDoc - Len(txtDoc.Text), "0") & txtDoc.Text
                txtImp.Focus()
            End If
        End If
    End Sub

    Private Sub txtDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress
        ' Enter, Tab and Escape are swallowed here so they are not inserted, and KeyDown and KeyUp
        ' handle the navigation. Digits and control keys such as Backspace pass through.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            ' Up or Escape moves back to the advance document.
            txtDocA.Focus()
        End If
    End Sub

    Private Sub txtImp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                ' Text that CDec cannot convert, such as "-" or "1.2.3", becomes 0 and is shown as
                ' "0.00". "1250.5" is shown as "1,250.50".
                decImp = CDec(txtImp.Text)
            Catch ex As Exception
                decImp = 0
            End Try
            txtImp.Text = Format(decImp, "#,##0.00")
            ErrorProv.SetError(txtImp, "")
            ' A formatted amount enables Save and New again.
            ActivarInactivar_Grabar(True)
            NuevoToolStripButton.Enabled = True
            dtpFec.Focus()
        End If
    End Sub

    Private Sub txtImp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            ' Minus signs and dots are allowed in any position, so text such as "1-2" can be
            ' typed. KeyDown then turns it into 0.00.
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtImp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImp.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtImpA.Focus()
        End If
    End Sub

    Private Sub txtDes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Enter or Down in the description also enables saving.
            ActivarInactivar_Grabar(True)
        End If
    End Sub

    Private Sub txtDes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtImp.Focus()
        End If
    End Sub
#End Region

End Class
End Namespace
