Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_AltaClientes))
        Me.txtFol = New ControlTextBoxString.clase_TextBoxString
        Me.txtCur = New ControlTextBoxString.clase_TextBoxString
        Me.txtEma = New ControlTextBoxString.clase_TextBoxString
        Me.txtFax = New ControlTextBoxString.clase_TextBoxString
        Me.txtTel = New ControlTextBoxString.clase_TextBoxString
        Me.txtCp = New ControlTextBoxString.clase_TextBoxString
        Me.txtCiu = New ControlTextBoxString.clase_TextBoxString
        Me.cmnuCiu = New System.Windows.Forms.ContextMenu
        Me.mncCiu = New System.Windows.Forms.MenuItem
        Me.mncAltaCiudades = New System.Windows.Forms.MenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCiu = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCol = New ControlTextBoxString.clase_TextBoxString
        Me.txtDom = New ControlTextBoxString.clase_TextBoxString
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmnuCli = New System.Windows.Forms.ContextMenu
        Me.mncCli = New System.Windows.Forms.MenuItem
        Me.mnuAsgNumCli = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblGpo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.txtRfc = New ControlTextBoxStringNup.clase_TextBoxStringNup
        Me.cmsRfc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsRfcNac = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsRfcExt = New System.Windows.Forms.ToolStripMenuItem
        Me.txtNom = New ControlTextBoxString.clase_TextBoxString
        Me.lblSub3 = New System.Windows.Forms.Label
        Me.lblSub2 = New System.Windows.Forms.Label
        Me.lblSub1 = New System.Windows.Forms.Label
        Me.lblMayor = New System.Windows.Forms.Label
        Me.txtCc1 = New System.Windows.Forms.TextBox
        Me.cmnCtaContab = New System.Windows.Forms.ContextMenu
        Me.mniConCatCta = New System.Windows.Forms.MenuItem
        Me.mnuAltaCtaContab = New System.Windows.Forms.MenuItem
        Me.txtCc4 = New System.Windows.Forms.TextBox
        Me.txtCc3 = New System.Windows.Forms.TextBox
        Me.txtCc2 = New System.Windows.Forms.TextBox
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.txtCc1x = New System.Windows.Forms.TextBox
        Me.cmnuCtaComp = New System.Windows.Forms.ContextMenu
        Me.mniConCatComp = New System.Windows.Forms.MenuItem
        Me.txtcc4x = New System.Windows.Forms.TextBox
        Me.txtcc3x = New System.Windows.Forms.TextBox
        Me.txtcc2x = New System.Windows.Forms.TextBox
        Me.lblSub3x = New System.Windows.Forms.Label
        Me.lblSub2x = New System.Windows.Forms.Label
        Me.lblSub1x = New System.Windows.Forms.Label
        Me.lblMayorx = New System.Windows.Forms.Label
        Me.cmbPre = New System.Windows.Forms.ComboBox
        Me.txtDsc = New System.Windows.Forms.TextBox
        Me.txtDias = New System.Windows.Forms.TextBox
        Me.txtCre = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtZon = New System.Windows.Forms.TextBox
        Me.cmnuZon = New System.Windows.Forms.ContextMenu
        Me.mnuConZon = New System.Windows.Forms.MenuItem
        Me.mnuAltZon = New System.Windows.Forms.MenuItem
        Me.lblZon = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtNomCom = New ControlTextBoxString.clase_TextBoxString
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtNum = New ControlTextBoxString.clase_TextBoxString
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtMun = New ControlTextBoxString.clase_TextBoxString
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtCC = New ControlTextBoxString.clase_TextBoxString
        Me.chkRfc = New System.Windows.Forms.CheckBox
        Me.lblCorp = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtCorp = New System.Windows.Forms.TextBox
        Me.cmsCorp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarGruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AltaDeGruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmsGpo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtCtaPag = New System.Windows.Forms.TextBox
        Me.cmbMetPag = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cmbForPag = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblCveSat = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtCveSat = New System.Windows.Forms.TextBox
        Me.cmsConBanSat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsBancosSat = New System.Windows.Forms.ToolStripMenuItem
        Me.txtCtaBan = New ControlTextBoxString.clase_TextBoxString
        Me.Label36 = New System.Windows.Forms.Label
        Me.chkEnvEma = New System.Windows.Forms.CheckBox
        Me.txtAge = New System.Windows.Forms.TextBox
        Me.cmsConAge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AltaDeAgentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConsultarAgentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblAge = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmbUsoCfdi = New System.Windows.Forms.ComboBox
        Me.lblUsoCfdi = New System.Windows.Forms.Label
        Me.chkZonFro = New System.Windows.Forms.CheckBox
        Me.cmbRegFis = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.ctxtClaveIva = New ControlTextBoxString.clase_TextBoxString
        Me.cmnuIva = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarIvasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AltaIvasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblIva = New System.Windows.Forms.Label
        Me.cmbFrecuencia = New System.Windows.Forms.ComboBox
        Me.chkFacSem = New System.Windows.Forms.CheckBox
        Me.CmbDayOfWeek = New System.Windows.Forms.ComboBox
        Me.txtLin4 = New ControlTextBoxString.clase_TextBoxString
        Me.txtLin3 = New ControlTextBoxString.clase_TextBoxString
        Me.txtLin2 = New ControlTextBoxString.clase_TextBoxString
        Me.txtLin1 = New ControlTextBoxString.clase_TextBoxString
        Me.txtNip = New ControlTextBoxString.clase_TextBoxString
        Me.chkHabCre = New System.Windows.Forms.CheckBox
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.lblBDCnt = New System.Windows.Forms.Label
        Me.cmnuGpo = New System.Windows.Forms.ContextMenu
        Me.mnuConGpo = New System.Windows.Forms.MenuItem
        Me.mnuAltGpo = New System.Windows.Forms.MenuItem
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.fraSel = New System.Windows.Forms.GroupBox
        Me.grdSel = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.fraCtaContab = New System.Windows.Forms.GroupBox
        Me.fraCta2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraCta = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.fraCuenta = New System.Windows.Forms.GroupBox
        Me.fraCtaContabx = New System.Windows.Forms.GroupBox
        Me.fraCom2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.fraCom = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.fraCuentaX = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblFrecuencia = New System.Windows.Forms.Label
        Me.LblDayofWeek = New System.Windows.Forms.Label
        Me.LblDiasF = New System.Windows.Forms.Label
        Me.TxbDiasF = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblMsg = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ConsultaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CtaCntToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SeleccionToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PortalSatToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.AyudaToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ImportarToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.panCnt = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.xCve = New DataGridTextBoxColumnNoActiveCell
        Me.xDes = New DataGridTextBoxColumnNoActiveCell
        Me.cmsRfc.SuspendLayout()
        Me.cmsCorp.SuspendLayout()
        Me.cmsGpo.SuspendLayout()
        Me.cmsConBanSat.SuspendLayout()
        Me.cmsConAge.SuspendLayout()
        Me.cmnuIva.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.fraSel.SuspendLayout()
        CType(Me.grdSel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCtaContab.SuspendLayout()
        Me.fraCta2.SuspendLayout()
        Me.fraCta.SuspendLayout()
        Me.fraCuenta.SuspendLayout()
        Me.fraCtaContabx.SuspendLayout()
        Me.fraCom2.SuspendLayout()
        Me.fraCom.SuspendLayout()
        Me.fraCuentaX.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.panCnt.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFol
        '
        Me.txtFol.Location = New System.Drawing.Point(72, 11)
        Me.txtFol.MaxLength = 10
        Me.txtFol.Name = "txtFol"
        Me.txtFol.Size = New System.Drawing.Size(112, 20)
        Me.txtFol.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtFol, "Folio fiscal")
        '
        'txtCur
        '
        Me.txtCur.Location = New System.Drawing.Point(255, 12)
        Me.txtCur.MaxLength = 20
        Me.txtCur.Name = "txtCur"
        Me.txtCur.Size = New System.Drawing.Size(120, 20)
        Me.txtCur.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCur, "Clave única de registro de población.")
        '
        'txtEma
        '
        Me.txtEma.Location = New System.Drawing.Point(72, 31)
        Me.txtEma.MaxLength = 80
        Me.txtEma.Name = "txtEma"
        Me.txtEma.Size = New System.Drawing.Size(368, 20)
        Me.txtEma.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtEma, "e-mail.  Dirección electrónica.")
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(312, 11)
        Me.txtFax.MaxLength = 24
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(128, 20)
        Me.txtFax.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtFax, "Fax")
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(72, 11)
        Me.txtTel.MaxLength = 24
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(152, 20)
        Me.txtTel.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtTel, "Teléfonos")
        '
        'txtCp
        '
        Me.txtCp.Location = New System.Drawing.Point(400, 120)
        Me.txtCp.MaxLength = 5
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(40, 20)
        Me.txtCp.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtCp, "Código postal")
        '
        'txtCiu
        '
        Me.txtCiu.ContextMenu = Me.cmnuCiu
        Me.txtCiu.Location = New System.Drawing.Point(72, 120)
        Me.txtCiu.MaxLength = 3
        Me.txtCiu.Name = "txtCiu"
        Me.txtCiu.Size = New System.Drawing.Size(32, 20)
        Me.txtCiu.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtCiu, "Ciudad")
        '
        'cmnuCiu
        '
        Me.cmnuCiu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mncCiu, Me.mncAltaCiudades})
        '
        'mncCiu
        '
        Me.mncCiu.Index = 0
        Me.mncCiu.Text = "Consultar ciudades"
        '
        'mncAltaCiudades
        '
        Me.mncAltaCiudades.Index = 1
        Me.mncAltaCiudades.Text = "Alta de ciudades"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "E-mail"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label3, "e-mail.  Dirección electrónica.")
        '
        'lblCiu
        '
        Me.lblCiu.Location = New System.Drawing.Point(104, 120)
        Me.lblCiu.Name = "lblCiu"
        Me.lblCiu.Size = New System.Drawing.Size(264, 20)
        Me.lblCiu.TabIndex = 47
        Me.lblCiu.Text = "CIUDAD"
        Me.lblCiu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCiu, "Nombre de la ciudad")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(191, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 20)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Curp"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label18, "Clave única de registro de población.")
        '
        'Label19
        '
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label19.Location = New System.Drawing.Point(8, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 20)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Folio"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label19, "Folio fiscal")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(368, 120)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 20)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Cp"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label20, "Código postal")
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 20)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Ciudad"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label21, "Ciudad")
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 100)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 20)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "Colonia"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label23, "Colonia")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Teléfono"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label2, "Teléfonos")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(256, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "Cel/Fax"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "Fax")
        '
        'txtCol
        '
        Me.txtCol.Location = New System.Drawing.Point(72, 100)
        Me.txtCol.MaxLength = 80
        Me.txtCol.Name = "txtCol"
        Me.txtCol.Size = New System.Drawing.Size(368, 20)
        Me.txtCol.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtCol, "Colonia")
        '
        'txtDom
        '
        Me.txtDom.Location = New System.Drawing.Point(72, 80)
        Me.txtDom.MaxLength = 80
        Me.txtDom.Name = "txtDom"
        Me.txtDom.Size = New System.Drawing.Size(296, 20)
        Me.txtDom.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtDom, "Domicilio fiscal del cliente")
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 20)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Domicilio"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label24, "Domicilio fiscal del cliente")
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 20)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "Nombre"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label25, "Nombre fiscal del cliente")
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(280, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 20)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Rfc"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label26, "Registro federal de causantes")
        '
        'cmnuCli
        '
        Me.cmnuCli.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mncCli, Me.mnuAsgNumCli})
        '
        'mncCli
        '
        Me.mncCli.Index = 0
        Me.mncCli.Text = "&Consultar clientes"
        '
        'mnuAsgNumCli
        '
        Me.mnuAsgNumCli.Index = 1
        Me.mnuAsgNumCli.Text = "&Asignar número de cliente"
        '
        'lblGpo
        '
        Me.lblGpo.ForeColor = System.Drawing.Color.DimGray
        Me.lblGpo.Location = New System.Drawing.Point(42, 32)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(144, 19)
        Me.lblGpo.TabIndex = 80
        Me.lblGpo.Text = "GRUPO"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Descripción del grupo")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Descripción del grupo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Descripción del grupo")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.TabIndex = 76
        Me.Label17.Text = "Gpo"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label17, "Grupo")
        '
        'txtCli
        '
        Me.txtCli.ContextMenu = Me.cmnuCli
        Me.txtCli.Location = New System.Drawing.Point(72, 16)
        Me.txtCli.MaxLength = 5
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(40, 20)
        Me.txtCli.TabIndex = 0
        Me.txtCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCli, "Clic derecho para consultar clientes")
        '
        'txtRfc
        '
        Me.txtRfc.ContextMenuStrip = Me.cmsRfc
        Me.txtRfc.Location = New System.Drawing.Point(312, 16)
        Me.txtRfc.MaxLength = 15
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(128, 20)
        Me.txtRfc.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtRfc, "Registro federal de causantes.  XAXX010101000 público en general.")
        '
        'cmsRfc
        '
        Me.cmsRfc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsRfcNac, Me.cmsRfcExt})
        Me.cmsRfc.Name = "ContextMenuStrip1"
        Me.cmsRfc.Size = New System.Drawing.Size(291, 48)
        '
        'cmsRfcNac
        '
        Me.cmsRfcNac.Name = "cmsRfcNac"
        Me.cmsRfcNac.Size = New System.Drawing.Size(290, 22)
        Me.cmsRfcNac.Text = "Insertar Rfc Público en General &Nacional"
        '
        'cmsRfcExt
        '
        Me.cmsRfcExt.Name = "cmsRfcExt"
        Me.cmsRfcExt.Size = New System.Drawing.Size(290, 22)
        Me.cmsRfcExt.Text = "Insertar Rfc Público en General &Extranjero"
        '
        'txtNom
        '
        Me.txtNom.Location = New System.Drawing.Point(72, 40)
        Me.txtNom.MaxLength = 150
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(368, 20)
        Me.txtNom.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtNom, "Nombre fiscal del cliente")
        '
        'lblSub3
        '
        Me.lblSub3.AutoSize = True
        Me.lblSub3.ForeColor = System.Drawing.Color.Red
        Me.lblSub3.Location = New System.Drawing.Point(16, 57)
        Me.lblSub3.Name = "lblSub3"
        Me.lblSub3.Size = New System.Drawing.Size(59, 13)
        Me.lblSub3.TabIndex = 64
        Me.lblSub3.Text = "BANAMEX"
        Me.lblSub3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub3, "Sub Cuenta 3")
        '
        'lblSub2
        '
        Me.lblSub2.AutoSize = True
        Me.lblSub2.ForeColor = System.Drawing.Color.Green
        Me.lblSub2.Location = New System.Drawing.Point(16, 41)
        Me.lblSub2.Name = "lblSub2"
        Me.lblSub2.Size = New System.Drawing.Size(111, 13)
        Me.lblSub2.TabIndex = 63
        Me.lblSub2.Text = "MONEDA NACIONAL"
        Me.lblSub2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub2, "Sub Cuenta 2")
        '
        'lblSub1
        '
        Me.lblSub1.AutoSize = True
        Me.lblSub1.ForeColor = System.Drawing.Color.Blue
        Me.lblSub1.Location = New System.Drawing.Point(16, 25)
        Me.lblSub1.Name = "lblSub1"
        Me.lblSub1.Size = New System.Drawing.Size(48, 13)
        Me.lblSub1.TabIndex = 62
        Me.lblSub1.Text = "MATRIZ"
        Me.lblSub1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub1, "Sub Cuenta 1")
        '
        'lblMayor
        '
        Me.lblMayor.AutoSize = True
        Me.lblMayor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMayor.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblMayor.Location = New System.Drawing.Point(16, 11)
        Me.lblMayor.Name = "lblMayor"
        Me.lblMayor.Size = New System.Drawing.Size(57, 13)
        Me.lblMayor.TabIndex = 61
        Me.lblMayor.Text = "BANCOS"
        Me.lblMayor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblMayor, "Cuenta de Mayor")
        '
        'txtCc1
        '
        Me.txtCc1.ContextMenu = Me.cmnCtaContab
        Me.txtCc1.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1.MaxLength = 4
        Me.txtCc1.Name = "txtCc1"
        Me.txtCc1.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1, "Clic derecho para consultar cuentas")
        '
        'cmnCtaContab
        '
        Me.cmnCtaContab.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCatCta, Me.mnuAltaCtaContab})
        '
        'mniConCatCta
        '
        Me.mniConCatCta.Index = 0
        Me.mniConCatCta.Text = "&Consultar catálogo de cuentas"
        '
        'mnuAltaCtaContab
        '
        Me.mnuAltaCtaContab.Index = 1
        Me.mnuAltaCtaContab.Text = "&Alta de cuenta contable"
        '
        'txtCc4
        '
        Me.txtCc4.Location = New System.Drawing.Point(104, 8)
        Me.txtCc4.MaxLength = 4
        Me.txtCc4.Name = "txtCc4"
        Me.txtCc4.Size = New System.Drawing.Size(32, 20)
        Me.txtCc4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtCc4, "SubCuenta3")
        '
        'txtCc3
        '
        Me.txtCc3.Location = New System.Drawing.Point(72, 8)
        Me.txtCc3.MaxLength = 4
        Me.txtCc3.Name = "txtCc3"
        Me.txtCc3.Size = New System.Drawing.Size(32, 20)
        Me.txtCc3.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtCc3, "SubCuenta2")
        '
        'txtCc2
        '
        Me.txtCc2.Location = New System.Drawing.Point(40, 8)
        Me.txtCc2.MaxLength = 4
        Me.txtCc2.Name = "txtCc2"
        Me.txtCc2.Size = New System.Drawing.Size(32, 20)
        Me.txtCc2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCc2, "SubCuenta1")
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(384, 628)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(168, 31)
        Me.lblMsgBD.TabIndex = 43
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        Me.lblMsgBD.Visible = False
        '
        'txtCc1x
        '
        Me.txtCc1x.ContextMenu = Me.cmnuCtaComp
        Me.txtCc1x.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1x.MaxLength = 4
        Me.txtCc1x.Name = "txtCc1x"
        Me.txtCc1x.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1x.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1x, "Clic derecho para consultar cuentas")
        '
        'cmnuCtaComp
        '
        Me.cmnuCtaComp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCatComp})
        '
        'mniConCatComp
        '
        Me.mniConCatComp.Index = 0
        Me.mniConCatComp.Text = "&Consultar catálogo de cuentas"
        '
        'txtcc4x
        '
        Me.txtcc4x.Location = New System.Drawing.Point(104, 8)
        Me.txtcc4x.MaxLength = 4
        Me.txtcc4x.Name = "txtcc4x"
        Me.txtcc4x.Size = New System.Drawing.Size(32, 20)
        Me.txtcc4x.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtcc4x, "SubCuenta3")
        '
        'txtcc3x
        '
        Me.txtcc3x.Location = New System.Drawing.Point(72, 8)
        Me.txtcc3x.MaxLength = 4
        Me.txtcc3x.Name = "txtcc3x"
        Me.txtcc3x.Size = New System.Drawing.Size(32, 20)
        Me.txtcc3x.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtcc3x, "SubCuenta2")
        '
        'txtcc2x
        '
        Me.txtcc2x.Location = New System.Drawing.Point(40, 8)
        Me.txtcc2x.MaxLength = 4
        Me.txtcc2x.Name = "txtcc2x"
        Me.txtcc2x.Size = New System.Drawing.Size(32, 20)
        Me.txtcc2x.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtcc2x, "SubCuenta1")
        '
        'lblSub3x
        '
        Me.lblSub3x.AutoSize = True
        Me.lblSub3x.ForeColor = System.Drawing.Color.Red
        Me.lblSub3x.Location = New System.Drawing.Point(16, 57)
        Me.lblSub3x.Name = "lblSub3x"
        Me.lblSub3x.Size = New System.Drawing.Size(59, 13)
        Me.lblSub3x.TabIndex = 64
        Me.lblSub3x.Text = "BANAMEX"
        Me.lblSub3x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub3x, "Sub Cuenta 3")
        '
        'lblSub2x
        '
        Me.lblSub2x.AutoSize = True
        Me.lblSub2x.ForeColor = System.Drawing.Color.Green
        Me.lblSub2x.Location = New System.Drawing.Point(16, 41)
        Me.lblSub2x.Name = "lblSub2x"
        Me.lblSub2x.Size = New System.Drawing.Size(111, 13)
        Me.lblSub2x.TabIndex = 63
        Me.lblSub2x.Text = "MONEDA NACIONAL"
        Me.lblSub2x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub2x, "Sub Cuenta 2")
        '
        'lblSub1x
        '
        Me.lblSub1x.AutoSize = True
        Me.lblSub1x.ForeColor = System.Drawing.Color.Blue
        Me.lblSub1x.Location = New System.Drawing.Point(16, 25)
        Me.lblSub1x.Name = "lblSub1x"
        Me.lblSub1x.Size = New System.Drawing.Size(48, 13)
        Me.lblSub1x.TabIndex = 62
        Me.lblSub1x.Text = "MATRIZ"
        Me.lblSub1x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub1x, "Sub Cuenta 1")
        '
        'lblMayorx
        '
        Me.lblMayorx.AutoSize = True
        Me.lblMayorx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMayorx.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblMayorx.Location = New System.Drawing.Point(16, 11)
        Me.lblMayorx.Name = "lblMayorx"
        Me.lblMayorx.Size = New System.Drawing.Size(57, 13)
        Me.lblMayorx.TabIndex = 61
        Me.lblMayorx.Text = "BANCOS"
        Me.lblMayorx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblMayorx, "Cuenta de Mayor")
        '
        'cmbPre
        '
        Me.cmbPre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPre.Items.AddRange(New Object() {"Venta", "Reventa", "Especial"})
        Me.cmbPre.Location = New System.Drawing.Point(72, 31)
        Me.cmbPre.Name = "cmbPre"
        Me.cmbPre.Size = New System.Drawing.Size(72, 21)
        Me.cmbPre.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbPre, "Tabla de precio asignada para facturar")
        '
        'txtDsc
        '
        Me.txtDsc.Location = New System.Drawing.Point(255, 32)
        Me.txtDsc.Name = "txtDsc"
        Me.txtDsc.Size = New System.Drawing.Size(56, 20)
        Me.txtDsc.TabIndex = 3
        Me.txtDsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDsc, "Porcentaje de descuento a aplicar al facturar")
        '
        'txtDias
        '
        Me.txtDias.Location = New System.Drawing.Point(72, 51)
        Me.txtDias.Name = "txtDias"
        Me.txtDias.Size = New System.Drawing.Size(24, 20)
        Me.txtDias.TabIndex = 4
        Me.txtDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDias, "Dias de crédito")
        '
        'txtCre
        '
        Me.txtCre.Location = New System.Drawing.Point(255, 52)
        Me.txtCre.MaxLength = 12
        Me.txtCre.Name = "txtCre"
        Me.txtCre.Size = New System.Drawing.Size(80, 20)
        Me.txtCre.TabIndex = 5
        Me.txtCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCre, "Límite de crédito")
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 20)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "Dias"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label14, "Dias de crédito")
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(191, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 20)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "Crédito"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label15, "Límite de crédito")
        '
        'txtZon
        '
        Me.txtZon.ContextMenu = Me.cmnuZon
        Me.txtZon.Location = New System.Drawing.Point(8, 24)
        Me.txtZon.MaxLength = 3
        Me.txtZon.Name = "txtZon"
        Me.txtZon.Size = New System.Drawing.Size(32, 20)
        Me.txtZon.TabIndex = 0
        Me.txtZon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtZon, "Clic derecho para consultar zonas")
        '
        'cmnuZon
        '
        Me.cmnuZon.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConZon, Me.mnuAltZon})
        '
        'mnuConZon
        '
        Me.mnuConZon.Index = 0
        Me.mnuConZon.Text = "&Consultar zonas"
        '
        'mnuAltZon
        '
        Me.mnuAltZon.Index = 1
        Me.mnuAltZon.Text = "&Alta de zonas"
        '
        'lblZon
        '
        Me.lblZon.ForeColor = System.Drawing.Color.DimGray
        Me.lblZon.Location = New System.Drawing.Point(42, 24)
        Me.lblZon.Name = "lblZon"
        Me.lblZon.Size = New System.Drawing.Size(400, 20)
        Me.lblZon.TabIndex = 49
        Me.lblZon.Text = "ZONA"
        Me.lblZon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblZon, "Nombre de la zona para clasificación contable")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 16)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Zon"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label12, "Zona para clasificación contable")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(40, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(400, 16)
        Me.Label22.TabIndex = 80
        Me.Label22.Text = "Descripción de la zona para clasificación contable"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label22, "Descripción de la zona para clasificación contable")
        '
        'txtNomCom
        '
        Me.txtNomCom.Location = New System.Drawing.Point(72, 60)
        Me.txtNomCom.MaxLength = 80
        Me.txtNomCom.Name = "txtNomCom"
        Me.txtNomCom.Size = New System.Drawing.Size(368, 20)
        Me.txtNomCom.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtNomCom, "Nombre comercial del cliente")
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 20)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "Comercial"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label27, "Nombre comercial del cliente")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Cliente"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "Clic derecho para consultar clientes")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Precio"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label7, "Tabla de precio asignada para facturar")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(191, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Descuento"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "Porcentaje de descuento a aplicar al facturar")
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(368, 80)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 20)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Num"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label28, "Número")
        '
        'txtNum
        '
        Me.txtNum.Location = New System.Drawing.Point(400, 80)
        Me.txtNum.MaxLength = 10
        Me.txtNum.Name = "txtNum"
        Me.txtNum.Size = New System.Drawing.Size(40, 20)
        Me.txtNum.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtNum, "Número")
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 140)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 20)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Municipio"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label29, "Municipio o Delegación")
        '
        'txtMun
        '
        Me.txtMun.Location = New System.Drawing.Point(72, 140)
        Me.txtMun.MaxLength = 80
        Me.txtMun.Name = "txtMun"
        Me.txtMun.Size = New System.Drawing.Size(368, 20)
        Me.txtMun.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtMun, "Municipio o Delegación")
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(64, 20)
        Me.Label30.TabIndex = 62
        Me.Label30.Text = "CC"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label30, "Con copia para")
        '
        'txtCC
        '
        Me.txtCC.Location = New System.Drawing.Point(72, 51)
        Me.txtCC.MaxLength = 80
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(368, 20)
        Me.txtCC.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtCC, "Con copia para")
        '
        'chkRfc
        '
        Me.chkRfc.AutoSize = True
        Me.chkRfc.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkRfc.Location = New System.Drawing.Point(256, 19)
        Me.chkRfc.Name = "chkRfc"
        Me.chkRfc.Size = New System.Drawing.Size(15, 14)
        Me.chkRfc.TabIndex = 146
        Me.ToolTip1.SetToolTip(Me.chkRfc, "No validar Rfc para este cliente")
        Me.chkRfc.UseVisualStyleBackColor = True
        '
        'lblCorp
        '
        Me.lblCorp.ForeColor = System.Drawing.Color.DimGray
        Me.lblCorp.Location = New System.Drawing.Point(108, 71)
        Me.lblCorp.Name = "lblCorp"
        Me.lblCorp.Size = New System.Drawing.Size(334, 19)
        Me.lblCorp.TabIndex = 82
        Me.lblCorp.Text = "GRUPO CORP"
        Me.lblCorp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCorp, "Descripción del grupo corporativo")
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(8, 71)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 20)
        Me.Label32.TabIndex = 83
        Me.Label32.Text = "Gpo Corp"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label32, "Grupo corporativo")
        '
        'txtCorp
        '
        Me.txtCorp.ContextMenuStrip = Me.cmsCorp
        Me.txtCorp.Location = New System.Drawing.Point(72, 71)
        Me.txtCorp.MaxLength = 3
        Me.txtCorp.Name = "txtCorp"
        Me.txtCorp.Size = New System.Drawing.Size(34, 20)
        Me.txtCorp.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtCorp, "Clic derecho para consultar ")
        '
        'cmsCorp
        '
        Me.cmsCorp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarGruposToolStripMenuItem, Me.AltaDeGruposToolStripMenuItem})
        Me.cmsCorp.Name = "cmsCorp"
        Me.cmsCorp.Size = New System.Drawing.Size(166, 48)
        '
        'ConsultarGruposToolStripMenuItem
        '
        Me.ConsultarGruposToolStripMenuItem.Name = "ConsultarGruposToolStripMenuItem"
        Me.ConsultarGruposToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ConsultarGruposToolStripMenuItem.Text = "&Consultar grupos"
        '
        'AltaDeGruposToolStripMenuItem
        '
        Me.AltaDeGruposToolStripMenuItem.Name = "AltaDeGruposToolStripMenuItem"
        Me.AltaDeGruposToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AltaDeGruposToolStripMenuItem.Text = "&Alta de grupos"
        '
        'txtGpo
        '
        Me.txtGpo.ContextMenuStrip = Me.cmsGpo
        Me.txtGpo.Location = New System.Drawing.Point(6, 32)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(34, 20)
        Me.txtGpo.TabIndex = 68
        Me.txtGpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Clic derecho para consultar ")
        '
        'cmsGpo
        '
        Me.cmsGpo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.cmsGpo.Name = "cmsCorp"
        Me.cmsGpo.Size = New System.Drawing.Size(166, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem1.Text = "&Consultar grupos"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem2.Text = "&Alta de grupos"
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(620, 9)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(78, 20)
        Me.Label31.TabIndex = 144
        Me.Label31.Text = "Cuenta de pago"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label31, "Número de cuenta de pago (últimos 4 dígitos)")
        '
        'txtCtaPag
        '
        Me.txtCtaPag.Location = New System.Drawing.Point(698, 9)
        Me.txtCtaPag.MaxLength = 15
        Me.txtCtaPag.Name = "txtCtaPag"
        Me.txtCtaPag.Size = New System.Drawing.Size(93, 20)
        Me.txtCtaPag.TabIndex = 143
        Me.ToolTip1.SetToolTip(Me.txtCtaPag, "Número de cuenta de pago (últimos 4 dígitos)")
        '
        'cmbMetPag
        '
        Me.cmbMetPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMetPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMetPag.FormattingEnabled = True
        Me.cmbMetPag.Location = New System.Drawing.Point(335, 9)
        Me.cmbMetPag.Name = "cmbMetPag"
        Me.cmbMetPag.Size = New System.Drawing.Size(240, 20)
        Me.cmbMetPag.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbMetPag, "Método de Pago")
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(255, 9)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 20)
        Me.Label33.TabIndex = 139
        Me.Label33.Text = "Método de Pago"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label33, "Método de Pago")
        '
        'cmbForPag
        '
        Me.cmbForPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbForPag.FormattingEnabled = True
        Me.cmbForPag.Location = New System.Drawing.Point(81, 9)
        Me.cmbForPag.Name = "cmbForPag"
        Me.cmbForPag.Size = New System.Drawing.Size(174, 20)
        Me.cmbForPag.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbForPag, "Forma de Pago")
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 20)
        Me.Label35.TabIndex = 137
        Me.Label35.Text = "Forma de Pago"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label35, "Forma de Pago")
        '
        'lblCveSat
        '
        Me.lblCveSat.ForeColor = System.Drawing.Color.DimGray
        Me.lblCveSat.Location = New System.Drawing.Point(101, 71)
        Me.lblCveSat.Name = "lblCveSat"
        Me.lblCveSat.Size = New System.Drawing.Size(143, 20)
        Me.lblCveSat.TabIndex = 87
        Me.lblCveSat.Text = "BANCO SAT"
        Me.lblCveSat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCveSat, "Nombre del banco SAT para transferencias")
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(248, 71)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 20)
        Me.Label34.TabIndex = 86
        Me.Label34.Text = "Cuenta Bco"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label34, "Cuenta bancaria para transferencias")
        '
        'txtCveSat
        '
        Me.txtCveSat.ContextMenuStrip = Me.cmsConBanSat
        Me.txtCveSat.Location = New System.Drawing.Point(73, 71)
        Me.txtCveSat.MaxLength = 3
        Me.txtCveSat.Name = "txtCveSat"
        Me.txtCveSat.Size = New System.Drawing.Size(26, 20)
        Me.txtCveSat.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtCveSat, "Clic derecho para consultar catálogo de bancos SAT")
        '
        'cmsConBanSat
        '
        Me.cmsConBanSat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsBancosSat})
        Me.cmsConBanSat.Name = "cmsConBanSat"
        Me.cmsConBanSat.Size = New System.Drawing.Size(190, 26)
        '
        'cmsBancosSat
        '
        Me.cmsBancosSat.Name = "cmsBancosSat"
        Me.cmsBancosSat.Size = New System.Drawing.Size(189, 22)
        Me.cmsBancosSat.Text = "&Consultar Bancos SAT"
        '
        'txtCtaBan
        '
        Me.txtCtaBan.Location = New System.Drawing.Point(318, 71)
        Me.txtCtaBan.MaxLength = 20
        Me.txtCtaBan.Name = "txtCtaBan"
        Me.txtCtaBan.Size = New System.Drawing.Size(122, 20)
        Me.txtCtaBan.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtCtaBan, "Cuenta bancaria donde normalmente se reciben los pagos.")
        '
        'Label36
        '
        Me.Label36.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label36.Location = New System.Drawing.Point(8, 71)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 20)
        Me.Label36.TabIndex = 85
        Me.Label36.Text = "Banco Sat"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label36, "Banco SAT para transferencias")
        '
        'chkEnvEma
        '
        Me.chkEnvEma.AutoSize = True
        Me.chkEnvEma.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkEnvEma.Location = New System.Drawing.Point(628, 628)
        Me.chkEnvEma.Name = "chkEnvEma"
        Me.chkEnvEma.Size = New System.Drawing.Size(89, 17)
        Me.chkEnvEma.TabIndex = 147
        Me.chkEnvEma.Text = "Enviar correo"
        Me.ToolTip1.SetToolTip(Me.chkEnvEma, "Incluir para enviar correo electrónico")
        Me.chkEnvEma.UseVisualStyleBackColor = True
        '
        'txtAge
        '
        Me.txtAge.ContextMenuStrip = Me.cmsConAge
        Me.txtAge.Location = New System.Drawing.Point(72, 91)
        Me.txtAge.MaxLength = 4
        Me.txtAge.Name = "txtAge"
        Me.txtAge.Size = New System.Drawing.Size(34, 20)
        Me.txtAge.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtAge, "Clic derecho para consultar agentes")
        '
        'cmsConAge
        '
        Me.cmsConAge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltaDeAgentesToolStripMenuItem, Me.ConsultarAgentesToolStripMenuItem})
        Me.cmsConAge.Name = "cmsConAge"
        Me.cmsConAge.Size = New System.Drawing.Size(170, 48)
        '
        'AltaDeAgentesToolStripMenuItem
        '
        Me.AltaDeAgentesToolStripMenuItem.Name = "AltaDeAgentesToolStripMenuItem"
        Me.AltaDeAgentesToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.AltaDeAgentesToolStripMenuItem.Text = "&Alta de agentes"
        '
        'ConsultarAgentesToolStripMenuItem
        '
        Me.ConsultarAgentesToolStripMenuItem.Name = "ConsultarAgentesToolStripMenuItem"
        Me.ConsultarAgentesToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ConsultarAgentesToolStripMenuItem.Text = "&Consultar agentes"
        '
        'lblAge
        '
        Me.lblAge.ForeColor = System.Drawing.Color.DimGray
        Me.lblAge.Location = New System.Drawing.Point(108, 90)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(334, 20)
        Me.lblAge.TabIndex = 128
        Me.lblAge.Text = "AGENTE"
        Me.lblAge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblAge, "Nombre del agente")
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 91)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 20)
        Me.Label37.TabIndex = 127
        Me.Label37.Text = "Agente"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label37, "Agente asignado al facturar")
        '
        'cmbUsoCfdi
        '
        Me.cmbUsoCfdi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsoCfdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUsoCfdi.FormattingEnabled = True
        Me.cmbUsoCfdi.Location = New System.Drawing.Point(620, 9)
        Me.cmbUsoCfdi.Name = "cmbUsoCfdi"
        Me.cmbUsoCfdi.Size = New System.Drawing.Size(171, 20)
        Me.cmbUsoCfdi.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbUsoCfdi, "Uso de CFDI")
        Me.cmbUsoCfdi.Visible = False
        '
        'lblUsoCfdi
        '
        Me.lblUsoCfdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsoCfdi.Location = New System.Drawing.Point(575, 9)
        Me.lblUsoCfdi.Name = "lblUsoCfdi"
        Me.lblUsoCfdi.Size = New System.Drawing.Size(45, 20)
        Me.lblUsoCfdi.TabIndex = 167
        Me.lblUsoCfdi.Text = "Uso Cfdi"
        Me.lblUsoCfdi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblUsoCfdi, "Uso de Cfdi")
        Me.lblUsoCfdi.Visible = False
        '
        'chkZonFro
        '
        Me.chkZonFro.AutoSize = True
        Me.chkZonFro.Location = New System.Drawing.Point(464, 422)
        Me.chkZonFro.Name = "chkZonFro"
        Me.chkZonFro.Size = New System.Drawing.Size(280, 17)
        Me.chkZonFro.TabIndex = 129
        Me.chkZonFro.Text = "Aplicar estímulo fiscal de iva en región fronteriza norte"
        Me.ToolTip1.SetToolTip(Me.chkZonFro, "Aplicar estímulo fiscal de iva en región fronteriza norte")
        Me.chkZonFro.UseVisualStyleBackColor = True
        '
        'cmbRegFis
        '
        Me.cmbRegFis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegFis.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegFis.FormattingEnabled = True
        Me.cmbRegFis.Location = New System.Drawing.Point(81, 29)
        Me.cmbRegFis.Name = "cmbRegFis"
        Me.cmbRegFis.Size = New System.Drawing.Size(377, 20)
        Me.cmbRegFis.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbRegFis, "Régimen Fiscal")
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(4, 29)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 20)
        Me.Label38.TabIndex = 153
        Me.Label38.Text = "Rég Fiscal"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label38, "Régimen Fiscal")
        '
        'ctxtClaveIva
        '
        Me.ctxtClaveIva.ContextMenuStrip = Me.cmnuIva
        Me.ctxtClaveIva.Location = New System.Drawing.Point(77, 18)
        Me.ctxtClaveIva.MaxLength = 1
        Me.ctxtClaveIva.Name = "ctxtClaveIva"
        Me.ctxtClaveIva.Size = New System.Drawing.Size(19, 20)
        Me.ctxtClaveIva.TabIndex = 0
        Me.ctxtClaveIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ctxtClaveIva, "Tabla de IVA. Para RFC.")
        '
        'cmnuIva
        '
        Me.cmnuIva.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarIvasToolStripMenuItem, Me.AltaIvasToolStripMenuItem})
        Me.cmnuIva.Name = "cmnuIva"
        Me.cmnuIva.Size = New System.Drawing.Size(149, 48)
        '
        'ConsultarIvasToolStripMenuItem
        '
        Me.ConsultarIvasToolStripMenuItem.Name = "ConsultarIvasToolStripMenuItem"
        Me.ConsultarIvasToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ConsultarIvasToolStripMenuItem.Text = "&Consultar Ivas"
        '
        'AltaIvasToolStripMenuItem
        '
        Me.AltaIvasToolStripMenuItem.Name = "AltaIvasToolStripMenuItem"
        Me.AltaIvasToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.AltaIvasToolStripMenuItem.Text = "&Alta Ivas"
        '
        'lblIva
        '
        Me.lblIva.ForeColor = System.Drawing.Color.DimGray
        Me.lblIva.Location = New System.Drawing.Point(96, 18)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(40, 20)
        Me.lblIva.TabIndex = 150
        Me.lblIva.Text = "16.00"
        Me.lblIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIva, "Porcentaje de iva")
        '
        'cmbFrecuencia
        '
        Me.cmbFrecuencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrecuencia.FormattingEnabled = True
        Me.cmbFrecuencia.Items.AddRange(New Object() {"Semanal", "Quincenal", "Mensual", "Rango Dias"})
        Me.cmbFrecuencia.Location = New System.Drawing.Point(115, 70)
        Me.cmbFrecuencia.Name = "cmbFrecuencia"
        Me.cmbFrecuencia.Size = New System.Drawing.Size(85, 21)
        Me.cmbFrecuencia.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbFrecuencia, "Frecuencia. Para RFC.")
        '
        'chkFacSem
        '
        Me.chkFacSem.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkFacSem.Location = New System.Drawing.Point(7, 41)
        Me.chkFacSem.Name = "chkFacSem"
        Me.chkFacSem.Size = New System.Drawing.Size(111, 50)
        Me.chkFacSem.TabIndex = 2
        Me.chkFacSem.Text = "Facturar Créditos por rangos"
        Me.ToolTip1.SetToolTip(Me.chkFacSem, "Factura semanal crédito. Para RFC.")
        Me.chkFacSem.UseVisualStyleBackColor = True
        '
        'CmbDayOfWeek
        '
        Me.CmbDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDayOfWeek.FormattingEnabled = True
        Me.CmbDayOfWeek.Items.AddRange(New Object() {"Domingo", "Lunes", "Martes", "Miercoles", "Jueves", "Viernes", "Sabado"})
        Me.CmbDayOfWeek.Location = New System.Drawing.Point(200, 69)
        Me.CmbDayOfWeek.Name = "CmbDayOfWeek"
        Me.CmbDayOfWeek.Size = New System.Drawing.Size(71, 21)
        Me.CmbDayOfWeek.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.CmbDayOfWeek, "Dia Semana. Para RFC.")
        '
        'txtLin4
        '
        Me.txtLin4.Location = New System.Drawing.Point(80, 76)
        Me.txtLin4.MaxLength = 80
        Me.txtLin4.Name = "txtLin4"
        Me.txtLin4.Size = New System.Drawing.Size(254, 20)
        Me.txtLin4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtLin4, "Ubicación de la casa. Para PDV.")
        '
        'txtLin3
        '
        Me.txtLin3.Location = New System.Drawing.Point(80, 56)
        Me.txtLin3.MaxLength = 80
        Me.txtLin3.Name = "txtLin3"
        Me.txtLin3.Size = New System.Drawing.Size(254, 20)
        Me.txtLin3.TabIndex = 2
        Me.txtLin3.Text = "ALAMEDA"
        Me.ToolTip1.SetToolTip(Me.txtLin3, "Ubicación de la casa. Para PDV.")
        '
        'txtLin2
        '
        Me.txtLin2.Location = New System.Drawing.Point(80, 36)
        Me.txtLin2.MaxLength = 80
        Me.txtLin2.Name = "txtLin2"
        Me.txtLin2.Size = New System.Drawing.Size(254, 20)
        Me.txtLin2.TabIndex = 1
        Me.txtLin2.Text = "REJA GRIS, JUNTO AL PARQUE"
        Me.ToolTip1.SetToolTip(Me.txtLin2, "Ubicación de la casa. Para PDV.")
        '
        'txtLin1
        '
        Me.txtLin1.Location = New System.Drawing.Point(80, 16)
        Me.txtLin1.MaxLength = 80
        Me.txtLin1.Name = "txtLin1"
        Me.txtLin1.Size = New System.Drawing.Size(254, 20)
        Me.txtLin1.TabIndex = 0
        Me.txtLin1.Text = "FACHADA AZUL CON PORTON NEGRO"
        Me.ToolTip1.SetToolTip(Me.txtLin1, "Ubicación de la casa. Para PDV.")
        '
        'txtNip
        '
        Me.txtNip.Location = New System.Drawing.Point(375, 16)
        Me.txtNip.MaxLength = 4
        Me.txtNip.Name = "txtNip"
        Me.txtNip.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNip.Size = New System.Drawing.Size(32, 20)
        Me.txtNip.TabIndex = 1
        Me.txtNip.Text = "9999"
        Me.ToolTip1.SetToolTip(Me.txtNip, "NIP. Contraseña para autorizar crédito. Para PDV.")
        '
        'chkHabCre
        '
        Me.chkHabCre.AutoSize = True
        Me.chkHabCre.ForeColor = System.Drawing.Color.Red
        Me.chkHabCre.Location = New System.Drawing.Point(347, 79)
        Me.chkHabCre.Name = "chkHabCre"
        Me.chkHabCre.Size = New System.Drawing.Size(99, 17)
        Me.chkHabCre.TabIndex = 6
        Me.chkHabCre.Text = "Habilitar crédito"
        Me.ToolTip1.SetToolTip(Me.chkHabCre, "Habilitar crédito. Para PDV.")
        Me.chkHabCre.UseVisualStyleBackColor = True
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 651)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(920, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 148
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'CheckBox10
        '
        Me.CheckBox10.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox10.Location = New System.Drawing.Point(149, 8)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(24, 29)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Text = "10"
        Me.ToolTip1.SetToolTip(Me.CheckBox10, "Centro de costo")
        '
        'CheckBox9
        '
        Me.CheckBox9.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox9.Location = New System.Drawing.Point(133, 8)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Text = "9"
        Me.ToolTip1.SetToolTip(Me.CheckBox9, "Centro de costo")
        '
        'CheckBox8
        '
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox8.Location = New System.Drawing.Point(117, 8)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "8"
        Me.ToolTip1.SetToolTip(Me.CheckBox8, "Centro de costo")
        '
        'CheckBox7
        '
        Me.CheckBox7.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox7.Location = New System.Drawing.Point(101, 8)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "7"
        Me.ToolTip1.SetToolTip(Me.CheckBox7, "Centro de costo")
        '
        'CheckBox6
        '
        Me.CheckBox6.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox6.Location = New System.Drawing.Point(85, 8)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "6"
        Me.ToolTip1.SetToolTip(Me.CheckBox6, "Centro de costo")
        '
        'CheckBox5
        '
        Me.CheckBox5.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox5.Location = New System.Drawing.Point(69, 8)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "5"
        Me.ToolTip1.SetToolTip(Me.CheckBox5, "Centro de costo")
        '
        'CheckBox4
        '
        Me.CheckBox4.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox4.Location = New System.Drawing.Point(53, 8)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "4"
        Me.ToolTip1.SetToolTip(Me.CheckBox4, "Centro de costo")
        '
        'CheckBox3
        '
        Me.CheckBox3.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox3.Location = New System.Drawing.Point(37, 8)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "3"
        Me.ToolTip1.SetToolTip(Me.CheckBox3, "Centro de costo")
        '
        'CheckBox2
        '
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox2.Location = New System.Drawing.Point(21, 8)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "2"
        Me.ToolTip1.SetToolTip(Me.CheckBox2, "Centro de costo")
        '
        'CheckBox1
        '
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBox1.Location = New System.Drawing.Point(5, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(16, 29)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "1"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Centro de costo")
        '
        'lblBDCnt
        '
        Me.lblBDCnt.Location = New System.Drawing.Point(1, 3)
        Me.lblBDCnt.Name = "lblBDCnt"
        Me.lblBDCnt.Size = New System.Drawing.Size(46, 16)
        Me.lblBDCnt.TabIndex = 45
        Me.lblBDCnt.Text = "BDCnt"
        Me.lblBDCnt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblBDCnt, "Base de datos de contabilidad")
        '
        'cmnuGpo
        '
        Me.cmnuGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConGpo, Me.mnuAltGpo})
        '
        'mnuConGpo
        '
        Me.mnuConGpo.Index = 0
        Me.mnuConGpo.Text = "Consultar grupos"
        '
        'mnuAltGpo
        '
        Me.mnuAltGpo.Index = 1
        Me.mnuAltGpo.Text = "Alta de grupos"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "")
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "Sat.gif")
        Me.imlToolBar.Images.SetKeyName(13, "Sat.ico")
        Me.imlToolBar.Images.SetKeyName(14, "pdf_review.gif")
        Me.imlToolBar.Images.SetKeyName(15, "Access_022.ico")
        Me.imlToolBar.Images.SetKeyName(16, "MOVE.ICO")
        Me.imlToolBar.Images.SetKeyName(17, "setup.ico")
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRfc)
        Me.GroupBox1.Controls.Add(Me.txtMun)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtNum)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtNomCom)
        Me.GroupBox1.Controls.Add(Me.txtNom)
        Me.GroupBox1.Controls.Add(Me.txtRfc)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCli)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtDom)
        Me.GroupBox1.Controls.Add(Me.txtCol)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtCiu)
        Me.GroupBox1.Controls.Add(Me.lblCiu)
        Me.GroupBox1.Controls.Add(Me.txtCp)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 170)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblCveSat)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.txtCveSat)
        Me.GroupBox5.Controls.Add(Me.txtCtaBan)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.txtCC)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.txtTel)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtFax)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.txtEma)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 219)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(448, 107)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtAge)
        Me.GroupBox2.Controls.Add(Me.lblAge)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.txtCorp)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.lblCorp)
        Me.GroupBox2.Controls.Add(Me.txtDias)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtCre)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtDsc)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtFol)
        Me.GroupBox2.Controls.Add(Me.cmbPre)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtCur)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 318)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 121)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(311, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "%"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.fraSel)
        Me.GroupBox6.Controls.Add(Me.lblGpo)
        Me.GroupBox6.Controls.Add(Me.txtGpo)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.grdSel)
        Me.GroupBox6.Location = New System.Drawing.Point(464, 97)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(448, 120)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        '
        'fraSel
        '
        Me.fraSel.Controls.Add(Me.CheckBox10)
        Me.fraSel.Controls.Add(Me.CheckBox9)
        Me.fraSel.Controls.Add(Me.CheckBox8)
        Me.fraSel.Controls.Add(Me.CheckBox7)
        Me.fraSel.Controls.Add(Me.CheckBox6)
        Me.fraSel.Controls.Add(Me.CheckBox5)
        Me.fraSel.Controls.Add(Me.CheckBox4)
        Me.fraSel.Controls.Add(Me.CheckBox3)
        Me.fraSel.Controls.Add(Me.CheckBox2)
        Me.fraSel.Controls.Add(Me.CheckBox1)
        Me.fraSel.Location = New System.Drawing.Point(10, 58)
        Me.fraSel.Name = "fraSel"
        Me.fraSel.Size = New System.Drawing.Size(176, 41)
        Me.fraSel.TabIndex = 87
        Me.fraSel.TabStop = False
        '
        'grdSel
        '
        Me.grdSel.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdSel.CaptionForeColor = System.Drawing.Color.White
        Me.grdSel.CaptionVisible = False
        Me.grdSel.DataMember = ""
        Me.grdSel.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSel.Location = New System.Drawing.Point(192, 16)
        Me.grdSel.Name = "grdSel"
        Me.grdSel.ReadOnly = True
        Me.grdSel.SelectionBackColor = System.Drawing.SystemColors.ActiveBorder
        Me.grdSel.Size = New System.Drawing.Size(248, 96)
        Me.grdSel.TabIndex = 86
        Me.grdSel.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdSel
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.xCve, Me.xDes})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "grdSel"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'fraCtaContab
        '
        Me.fraCtaContab.Controls.Add(Me.fraCta2)
        Me.fraCtaContab.Controls.Add(Me.fraCta)
        Me.fraCtaContab.Location = New System.Drawing.Point(464, 219)
        Me.fraCtaContab.Name = "fraCtaContab"
        Me.fraCtaContab.Size = New System.Drawing.Size(448, 96)
        Me.fraCtaContab.TabIndex = 5
        Me.fraCtaContab.TabStop = False
        '
        'fraCta2
        '
        Me.fraCta2.Controls.Add(Me.lblSub3)
        Me.fraCta2.Controls.Add(Me.lblSub2)
        Me.fraCta2.Controls.Add(Me.lblSub1)
        Me.fraCta2.Controls.Add(Me.lblMayor)
        Me.fraCta2.Controls.Add(Me.Label9)
        Me.fraCta2.Location = New System.Drawing.Point(168, 8)
        Me.fraCta2.Name = "fraCta2"
        Me.fraCta2.Size = New System.Drawing.Size(272, 80)
        Me.fraCta2.TabIndex = 64
        Me.fraCta2.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(256, 67)
        Me.Label9.TabIndex = 57
        '
        'fraCta
        '
        Me.fraCta.Controls.Add(Me.Label10)
        Me.fraCta.Controls.Add(Me.fraCuenta)
        Me.fraCta.Location = New System.Drawing.Point(8, 8)
        Me.fraCta.Name = "fraCta"
        Me.fraCta.Size = New System.Drawing.Size(160, 56)
        Me.fraCta.TabIndex = 5
        Me.fraCta.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 16)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Cuenta Contable"
        '
        'fraCuenta
        '
        Me.fraCuenta.Controls.Add(Me.txtCc1)
        Me.fraCuenta.Controls.Add(Me.txtCc4)
        Me.fraCuenta.Controls.Add(Me.txtCc3)
        Me.fraCuenta.Controls.Add(Me.txtCc2)
        Me.fraCuenta.Location = New System.Drawing.Point(8, 19)
        Me.fraCuenta.Name = "fraCuenta"
        Me.fraCuenta.Size = New System.Drawing.Size(144, 32)
        Me.fraCuenta.TabIndex = 8
        Me.fraCuenta.TabStop = False
        '
        'fraCtaContabx
        '
        Me.fraCtaContabx.Controls.Add(Me.fraCom2)
        Me.fraCtaContabx.Controls.Add(Me.fraCom)
        Me.fraCtaContabx.Location = New System.Drawing.Point(464, 318)
        Me.fraCtaContabx.Name = "fraCtaContabx"
        Me.fraCtaContabx.Size = New System.Drawing.Size(448, 96)
        Me.fraCtaContabx.TabIndex = 6
        Me.fraCtaContabx.TabStop = False
        '
        'fraCom2
        '
        Me.fraCom2.Controls.Add(Me.lblSub3x)
        Me.fraCom2.Controls.Add(Me.lblSub2x)
        Me.fraCom2.Controls.Add(Me.lblSub1x)
        Me.fraCom2.Controls.Add(Me.lblMayorx)
        Me.fraCom2.Controls.Add(Me.Label13)
        Me.fraCom2.Location = New System.Drawing.Point(168, 8)
        Me.fraCom2.Name = "fraCom2"
        Me.fraCom2.Size = New System.Drawing.Size(272, 80)
        Me.fraCom2.TabIndex = 67
        Me.fraCom2.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(256, 67)
        Me.Label13.TabIndex = 57
        '
        'fraCom
        '
        Me.fraCom.Controls.Add(Me.Label16)
        Me.fraCom.Controls.Add(Me.fraCuentaX)
        Me.fraCom.Location = New System.Drawing.Point(8, 8)
        Me.fraCom.Name = "fraCom"
        Me.fraCom.Size = New System.Drawing.Size(160, 56)
        Me.fraCom.TabIndex = 10
        Me.fraCom.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 16)
        Me.Label16.TabIndex = 63
        Me.Label16.Text = "Complementaria Dólares"
        '
        'fraCuentaX
        '
        Me.fraCuentaX.Controls.Add(Me.txtCc1x)
        Me.fraCuentaX.Controls.Add(Me.txtcc4x)
        Me.fraCuentaX.Controls.Add(Me.txtcc3x)
        Me.fraCuentaX.Controls.Add(Me.txtcc2x)
        Me.fraCuentaX.Location = New System.Drawing.Point(8, 19)
        Me.fraCuentaX.Name = "fraCuentaX"
        Me.fraCuentaX.Size = New System.Drawing.Size(144, 32)
        Me.fraCuentaX.TabIndex = 0
        Me.fraCuentaX.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.lblZon)
        Me.GroupBox7.Controls.Add(Me.txtZon)
        Me.GroupBox7.Location = New System.Drawing.Point(464, 47)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(448, 48)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.cmbUsoCfdi)
        Me.GroupBox3.Controls.Add(Me.cmbRegFis)
        Me.GroupBox3.Controls.Add(Me.lblUsoCfdi)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.txtCtaPag)
        Me.GroupBox3.Controls.Add(Me.cmbMetPag)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.cmbForPag)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 442)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(800, 59)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(69, 20)
        Me.Label39.TabIndex = 149
        Me.Label39.Text = "Iva"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(136, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(16, 20)
        Me.Label40.TabIndex = 151
        Me.Label40.Text = "%"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrecuencia
        '
        Me.lblFrecuencia.Location = New System.Drawing.Point(115, 50)
        Me.lblFrecuencia.Name = "lblFrecuencia"
        Me.lblFrecuencia.Size = New System.Drawing.Size(85, 20)
        Me.lblFrecuencia.TabIndex = 164
        Me.lblFrecuencia.Text = "Frecuencia"
        Me.lblFrecuencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDayofWeek
        '
        Me.LblDayofWeek.Location = New System.Drawing.Point(200, 50)
        Me.LblDayofWeek.Name = "LblDayofWeek"
        Me.LblDayofWeek.Size = New System.Drawing.Size(71, 20)
        Me.LblDayofWeek.TabIndex = 162
        Me.LblDayofWeek.Text = "Dia Semana"
        Me.LblDayofWeek.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDiasF
        '
        Me.LblDiasF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDiasF.Location = New System.Drawing.Point(200, 50)
        Me.LblDiasF.Name = "LblDiasF"
        Me.LblDiasF.Size = New System.Drawing.Size(30, 20)
        Me.LblDiasF.TabIndex = 165
        Me.LblDiasF.Text = "Dias"
        Me.LblDiasF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxbDiasF
        '
        Me.TxbDiasF.Location = New System.Drawing.Point(200, 70)
        Me.TxbDiasF.MaxLength = 3
        Me.TxbDiasF.Name = "TxbDiasF"
        Me.TxbDiasF.Size = New System.Drawing.Size(30, 20)
        Me.TxbDiasF.TabIndex = 166
        Me.TxbDiasF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CmbDayOfWeek)
        Me.GroupBox4.Controls.Add(Me.lblMsg)
        Me.GroupBox4.Controls.Add(Me.LblDayofWeek)
        Me.GroupBox4.Controls.Add(Me.lblIva)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.ctxtClaveIva)
        Me.GroupBox4.Controls.Add(Me.chkFacSem)
        Me.GroupBox4.Controls.Add(Me.cmbFrecuencia)
        Me.GroupBox4.Controls.Add(Me.lblFrecuencia)
        Me.GroupBox4.Controls.Add(Me.TxbDiasF)
        Me.GroupBox4.Controls.Add(Me.LblDiasF)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 507)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(400, 107)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "RFC"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Location = New System.Drawing.Point(277, 73)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(99, 13)
        Me.lblMsg.TabIndex = 171
        Me.lblMsg.Text = "Consumo de 7 días"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(344, 19)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(25, 13)
        Me.Label45.TabIndex = 168
        Me.Label45.Text = "NIP"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkHabCre)
        Me.GroupBox8.Controls.Add(Me.txtLin4)
        Me.GroupBox8.Controls.Add(Me.txtLin3)
        Me.GroupBox8.Controls.Add(Me.txtLin2)
        Me.GroupBox8.Controls.Add(Me.txtNip)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.txtLin1)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Location = New System.Drawing.Point(424, 507)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(452, 107)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "PDV.  Ubicación de la casa. "
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(6, 76)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, 20)
        Me.Label41.TabIndex = 77
        Me.Label41.Text = "Línea 4"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(6, 56)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(74, 20)
        Me.Label42.TabIndex = 76
        Me.Label42.Text = "Línea 3"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(6, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 20)
        Me.Label43.TabIndex = 75
        Me.Label43.Text = "Línea 2"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(6, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(74, 20)
        Me.Label44.TabIndex = 74
        Me.Label44.Text = "Línea 1"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 628)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 153
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.ConsultaToolStripButton, Me.ToolStripSeparator3, Me.CtaCntToolStripButton, Me.SeleccionToolStripButton, Me.PortalSatToolStripButton, Me.AyudaToolStripButton1, Me.ImportarToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(920, 44)
        Me.ToolStrip1.TabIndex = 154
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
        Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Size = New System.Drawing.Size(46, 41)
        Me.NuevoToolStripButton.Text = "&Nuevo"
        Me.NuevoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.NuevoToolStripButton.ToolTipText = "Nuevo agente"
        '
        'GuardarToolStripButton
        '
        Me.GuardarToolStripButton.Image = CType(resources.GetObject("GuardarToolStripButton.Image"), System.Drawing.Image)
        Me.GuardarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Size = New System.Drawing.Size(53, 41)
        Me.GuardarToolStripButton.Text = "&Guardar"
        Me.GuardarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BorrarToolStripButton
        '
        Me.BorrarToolStripButton.Image = CType(resources.GetObject("BorrarToolStripButton.Image"), System.Drawing.Image)
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.BorrarToolStripButton.Text = "&Borrar"
        Me.BorrarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'ConsultaToolStripButton
        '
        Me.ConsultaToolStripButton.Image = CType(resources.GetObject("ConsultaToolStripButton.Image"), System.Drawing.Image)
        Me.ConsultaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConsultaToolStripButton.Name = "ConsultaToolStripButton"
        Me.ConsultaToolStripButton.Size = New System.Drawing.Size(53, 41)
        Me.ConsultaToolStripButton.Text = "&Clientes"
        Me.ConsultaToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ConsultaToolStripButton.ToolTipText = "Concultar clientes"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'CtaCntToolStripButton
        '
        Me.CtaCntToolStripButton.Image = CType(resources.GetObject("CtaCntToolStripButton.Image"), System.Drawing.Image)
        Me.CtaCntToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CtaCntToolStripButton.Name = "CtaCntToolStripButton"
        Me.CtaCntToolStripButton.Size = New System.Drawing.Size(51, 41)
        Me.CtaCntToolStripButton.Text = "&Cta Cnt"
        Me.CtaCntToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CtaCntToolStripButton.ToolTipText = "Borrar cuenta contable"
        '
        'SeleccionToolStripButton
        '
        Me.SeleccionToolStripButton.Image = CType(resources.GetObject("SeleccionToolStripButton.Image"), System.Drawing.Image)
        Me.SeleccionToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SeleccionToolStripButton.Name = "SeleccionToolStripButton"
        Me.SeleccionToolStripButton.Size = New System.Drawing.Size(61, 41)
        Me.SeleccionToolStripButton.Text = "&Selección"
        Me.SeleccionToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SeleccionToolStripButton.ToolTipText = "Asignar selección (mas de 10)"
        '
        'PortalSatToolStripButton
        '
        Me.PortalSatToolStripButton.Image = CType(resources.GetObject("PortalSatToolStripButton.Image"), System.Drawing.Image)
        Me.PortalSatToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PortalSatToolStripButton.Name = "PortalSatToolStripButton"
        Me.PortalSatToolStripButton.Size = New System.Drawing.Size(42, 41)
        Me.PortalSatToolStripButton.Text = "&Portal"
        Me.PortalSatToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PortalSatToolStripButton.ToolTipText = "Portal del SAT"
        '
        'AyudaToolStripButton1
        '
        Me.AyudaToolStripButton1.Image = CType(resources.GetObject("AyudaToolStripButton1.Image"), System.Drawing.Image)
        Me.AyudaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AyudaToolStripButton1.Name = "AyudaToolStripButton1"
        Me.AyudaToolStripButton1.Size = New System.Drawing.Size(45, 41)
        Me.AyudaToolStripButton1.Text = "&Ayuda"
        Me.AyudaToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AyudaToolStripButton1.ToolTipText = "Ayuda.  Como verificar Rfc en SAT"
        '
        'ImportarToolStripButton2
        '
        Me.ImportarToolStripButton2.Image = CType(resources.GetObject("ImportarToolStripButton2.Image"), System.Drawing.Image)
        Me.ImportarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportarToolStripButton2.Name = "ImportarToolStripButton2"
        Me.ImportarToolStripButton2.Size = New System.Drawing.Size(57, 41)
        Me.ImportarToolStripButton2.Text = "&Importar"
        Me.ImportarToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ImportarToolStripButton2.ToolTipText = "Importar clientes"
        '
        'panCnt
        '
        Me.panCnt.Controls.Add(Me.lblBDCnt)
        Me.panCnt.Controls.Add(Me.PictureBox2)
        Me.panCnt.Location = New System.Drawing.Point(860, 622)
        Me.panCnt.Name = "panCnt"
        Me.panCnt.Size = New System.Drawing.Size(48, 45)
        Me.panCnt.TabIndex = 191
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(13, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 44
        Me.PictureBox2.TabStop = False
        '
        'xCve
        '
        Me.xCve.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.xCve.Format = ""
        Me.xCve.FormatInfo = Nothing
        Me.xCve.HeaderText = "Clave"
        Me.xCve.MappingName = "aCve"
        Me.xCve.NullText = ""
        Me.xCve.ReadOnly = True
        Me.xCve.Width = 40
        '
        'xDes
        '
        Me.xDes.Format = ""
        Me.xDes.FormatInfo = Nothing
        Me.xDes.HeaderText = "          Selección"
        Me.xDes.MappingName = "aDes"
        Me.xDes.NullText = ""
        Me.xDes.ReadOnly = True
        Me.xDes.Width = 190
        '
        'frmCxc_AltaClientes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(920, 667)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.panCnt)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.chkZonFro)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.fraCtaContabx)
        Me.Controls.Add(Me.fraCtaContab)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.chkEnvEma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_AltaClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Cuentas por Cobrar - Alta de Clientes"
        Me.cmsRfc.ResumeLayout(False)
        Me.cmsCorp.ResumeLayout(False)
        Me.cmsGpo.ResumeLayout(False)
        Me.cmsConBanSat.ResumeLayout(False)
        Me.cmsConAge.ResumeLayout(False)
        Me.cmnuIva.ResumeLayout(False)
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.fraSel.ResumeLayout(False)
        CType(Me.grdSel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCtaContab.ResumeLayout(False)
        Me.fraCta2.ResumeLayout(False)
        Me.fraCta2.PerformLayout()
        Me.fraCta.ResumeLayout(False)
        Me.fraCuenta.ResumeLayout(False)
        Me.fraCuenta.PerformLayout()
        Me.fraCtaContabx.ResumeLayout(False)
        Me.fraCom2.ResumeLayout(False)
        Me.fraCom2.PerformLayout()
        Me.fraCom.ResumeLayout(False)
        Me.fraCuentaX.ResumeLayout(False)
        Me.fraCuentaX.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panCnt.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class

End Namespace
