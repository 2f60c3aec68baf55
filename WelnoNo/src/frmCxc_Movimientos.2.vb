#Region "Imports"

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports System
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports ZipForge


#End Region

Namespace WelnoNo
Partial Public Class frmCxc_Movimientos
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_Movimientos))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpFec = New System.Windows.Forms.DateTimePicker
        Me.lblCli = New System.Windows.Forms.Label
        Me.txtTip = New System.Windows.Forms.TextBox
        Me.cmnuTip = New System.Windows.Forms.ContextMenu
        Me.mnuConTip = New System.Windows.Forms.MenuItem
        Me.mnuAltTip = New System.Windows.Forms.MenuItem
        Me.lblTip = New System.Windows.Forms.Label
        Me.lblDom = New System.Windows.Forms.Label
        Me.lblCiu = New System.Windows.Forms.Label
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.grdCdx2 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.lblReg2 = New System.Windows.Forms.Label
        Me.lblHaber = New System.Windows.Forms.Label
        Me.lblDebe = New System.Windows.Forms.Label
        Me.dtpVen = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblNat = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblImporte = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDias = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.cmnuCli = New System.Windows.Forms.ContextMenu
        Me.mnuConCli = New System.Windows.Forms.MenuItem
        Me.mnuAltCli = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuRegCrePos = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.txtImp = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblCar = New System.Windows.Forms.Label
        Me.lblAbo = New System.Windows.Forms.Label
        Me.lblSal = New System.Windows.Forms.Label
        Me.lblLim = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblDis = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtTca = New System.Windows.Forms.TextBox
        Me.cmnuDoc = New System.Windows.Forms.ContextMenu
        Me.mnuConDoc = New System.Windows.Forms.MenuItem
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtBan = New System.Windows.Forms.TextBox
        Me.cmnConBan = New System.Windows.Forms.ContextMenu
        Me.mniConBan = New System.Windows.Forms.MenuItem
        Me.mniAltBanl = New System.Windows.Forms.MenuItem
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblNombreBanco = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblCuentaBanco = New System.Windows.Forms.Label
        Me.lblSucursalBanco = New System.Windows.Forms.Label
        Me.lblCtaContab = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblSaldo = New System.Windows.Forms.Label
        Me.lblSaldoMon = New System.Windows.Forms.Label
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.lblTipPol = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.cmbNum = New System.Windows.Forms.ComboBox
        Me.chkAnt = New System.Windows.Forms.CheckBox
        Me.txtIva = New System.Windows.Forms.TextBox
        Me.txtUuid = New System.Windows.Forms.TextBox
        Me.cmsConsFolFis = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarFolioFiscalUUIDCFDIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblBDCnt = New System.Windows.Forms.Label
        Me.cmnuAlm = New System.Windows.Forms.ContextMenu
        Me.mnuConAlm = New System.Windows.Forms.MenuItem
        Me.mnuAltAlm = New System.Windows.Forms.MenuItem
        Me.txtDoc = New System.Windows.Forms.TextBox
        Me.cmnuCom = New System.Windows.Forms.ContextMenu
        Me.mnuConCom = New System.Windows.Forms.MenuItem
        Me.mnuConFacRes = New System.Windows.Forms.MenuItem
        Me.mnuConFacDet = New System.Windows.Forms.MenuItem
        Me.mnuModFacCom = New System.Windows.Forms.MenuItem
        Me.cmnuIva = New System.Windows.Forms.ContextMenu
        Me.mnuConIva = New System.Windows.Forms.MenuItem
        Me.mnuAltIva = New System.Windows.Forms.MenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblLeyMon = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.gb2 = New System.Windows.Forms.GroupBox
        Me.gb3 = New System.Windows.Forms.GroupBox
        Me.gb1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.fraPoliza = New System.Windows.Forms.GroupBox
        Me.fraPoliza2 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdDoc = New System.Windows.Forms.DataGrid
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TransferirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.LimpiaToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.panCnt = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.CtaC = New DataGridTextBoxColumnNoActiveCell
        Me.DescripC = New DataGridTextBoxColumnNoActiveCell
        Me.ConcepC = New DataGridTextBoxColumnNoActiveCell
        Me.DebeC = New DataGridTextBoxColumnNoActiveCell
        Me.HaberC = New DataGridTextBoxColumnNoActiveCell
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsConsFolFis.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gb2.SuspendLayout()
        Me.gb3.SuspendLayout()
        Me.gb1.SuspendLayout()
        Me.fraPoliza.SuspendLayout()
        Me.fraPoliza2.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.panCnt.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.imlToolBar.Images.SetKeyName(12, "")
        Me.imlToolBar.Images.SetKeyName(13, "")
        Me.imlToolBar.Images.SetKeyName(14, "")
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFec.Location = New System.Drawing.Point(208, 32)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(88, 20)
        Me.dtpFec.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha de documento o pago")
        '
        'lblCli
        '
        Me.lblCli.ForeColor = System.Drawing.Color.DimGray
        Me.lblCli.Location = New System.Drawing.Point(74, 44)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(382, 20)
        Me.lblCli.TabIndex = 19
        Me.lblCli.Text = "EMPRESA DEMO SA DE CV"
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCli, "Nombre del cliente")
        '
        'txtTip
        '
        Me.txtTip.ContextMenu = Me.cmnuTip
        Me.txtTip.Location = New System.Drawing.Point(8, 24)
        Me.txtTip.MaxLength = 3
        Me.txtTip.Name = "txtTip"
        Me.txtTip.Size = New System.Drawing.Size(24, 20)
        Me.txtTip.TabIndex = 0
        Me.txtTip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTip, "Clic derecho para consultar tipos de cargo (pagos) o abono (compras)")
        '
        'cmnuTip
        '
        Me.cmnuTip.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConTip, Me.mnuAltTip})
        '
        'mnuConTip
        '
        Me.mnuConTip.Index = 0
        Me.mnuConTip.Text = "&Consultar tipos"
        '
        'mnuAltTip
        '
        Me.mnuAltTip.Index = 1
        Me.mnuAltTip.Text = "&Alta de tipos"
        '
        'lblTip
        '
        Me.lblTip.ForeColor = System.Drawing.Color.DimGray
        Me.lblTip.Location = New System.Drawing.Point(96, 24)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(240, 20)
        Me.lblTip.TabIndex = 15
        Me.lblTip.Text = "DESCRIPCION"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblTip, "Descripción del tipo de Cargo o Abono")
        '
        'lblDom
        '
        Me.lblDom.ForeColor = System.Drawing.Color.DimGray
        Me.lblDom.Location = New System.Drawing.Point(74, 60)
        Me.lblDom.Name = "lblDom"
        Me.lblDom.Size = New System.Drawing.Size(382, 20)
        Me.lblDom.TabIndex = 61
        Me.lblDom.Text = "AVENIDA EJEMPLO 100"
        Me.lblDom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDom, "Domicilio")
        '
        'lblCiu
        '
        Me.lblCiu.ForeColor = System.Drawing.Color.DimGray
        Me.lblCiu.Location = New System.Drawing.Point(74, 83)
        Me.lblCiu.Name = "lblCiu"
        Me.lblCiu.Size = New System.Drawing.Size(382, 19)
        Me.lblCiu.TabIndex = 62
        Me.lblCiu.Text = "CIUDAD EJEMPLO"
        Me.lblCiu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCiu, "Ciudad")
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(150, 617)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(168, 27)
        Me.lblMsgBD.TabIndex = 115
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        Me.lblMsgBD.Visible = False
        '
        'grdCdx2
        '
        Me.grdCdx2.AllowSorting = False
        Me.grdCdx2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCdx2.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.grdCdx2.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx2.CaptionText = "Aplicación   Contable"
        Me.grdCdx2.CaptionVisible = False
        Me.grdCdx2.DataMember = ""
        Me.grdCdx2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx2.Location = New System.Drawing.Point(8, 8)
        Me.grdCdx2.Name = "grdCdx2"
        Me.grdCdx2.ReadOnly = True
        Me.grdCdx2.Size = New System.Drawing.Size(888, 325)
        Me.grdCdx2.TabIndex = 1
        Me.grdCdx2.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.grdCdx2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grdCdx2, "Aplicación contable")
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.AllowSorting = False
        Me.DataGridTableStyle2.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle2.DataGrid = Me.grdCdx2
        Me.DataGridTableStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.CtaC, Me.DescripC, Me.ConcepC, Me.DebeC, Me.HaberC})
        Me.DataGridTableStyle2.HeaderBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabCdx2"
        Me.DataGridTableStyle2.ReadOnly = True
        Me.DataGridTableStyle2.RowHeadersVisible = False
        '
        'lblReg2
        '
        Me.lblReg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReg2.ForeColor = System.Drawing.Color.DimGray
        Me.lblReg2.Location = New System.Drawing.Point(12, 8)
        Me.lblReg2.Name = "lblReg2"
        Me.lblReg2.Size = New System.Drawing.Size(32, 16)
        Me.lblReg2.TabIndex = 38
        Me.lblReg2.Text = "1"
        Me.lblReg2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblReg2, "Número de movimientos")
        '
        'lblHaber
        '
        Me.lblHaber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHaber.ForeColor = System.Drawing.Color.DimGray
        Me.lblHaber.Location = New System.Drawing.Point(152, 8)
        Me.lblHaber.Name = "lblHaber"
        Me.lblHaber.Size = New System.Drawing.Size(104, 16)
        Me.lblHaber.TabIndex = 1
        Me.lblHaber.Text = "11.00"
        Me.lblHaber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblHaber, "Total haber")
        '
        'lblDebe
        '
        Me.lblDebe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebe.ForeColor = System.Drawing.Color.DimGray
        Me.lblDebe.Location = New System.Drawing.Point(47, 8)
        Me.lblDebe.Name = "lblDebe"
        Me.lblDebe.Size = New System.Drawing.Size(104, 16)
        Me.lblDebe.TabIndex = 0
        Me.lblDebe.Text = "1.00"
        Me.lblDebe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDebe, "Total debe")
        '
        'dtpVen
        '
        Me.dtpVen.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVen.Location = New System.Drawing.Point(296, 32)
        Me.dtpVen.Name = "dtpVen"
        Me.dtpVen.Size = New System.Drawing.Size(88, 20)
        Me.dtpVen.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.dtpVen, "Fecha de vencimiento")
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Documento"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Documento")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(208, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 16)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Fecha"
        Me.ToolTip1.SetToolTip(Me.Label16, "Fecha de documento o pago")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(296, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Vencimiento"
        Me.ToolTip1.SetToolTip(Me.Label3, "Fecha de vencimiento")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 16)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Descripción del tipo de Cargo o Abono"
        Me.ToolTip1.SetToolTip(Me.Label1, "Descripción del tipo de Cargo o Abono")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(32, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Naturaleza"
        Me.ToolTip1.SetToolTip(Me.Label6, "Naturaleza")
        '
        'lblNat
        '
        Me.lblNat.ForeColor = System.Drawing.Color.DimGray
        Me.lblNat.Location = New System.Drawing.Point(32, 24)
        Me.lblNat.Name = "lblNat"
        Me.lblNat.Size = New System.Drawing.Size(64, 20)
        Me.lblNat.TabIndex = 104
        Me.lblNat.Text = "NATURAL"
        Me.lblNat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNat, "Naturaleza")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(368, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Descripción del movimiento"
        Me.ToolTip1.SetToolTip(Me.Label7, "Descripción del movimiento")
        '
        'lblImporte
        '
        Me.lblImporte.Location = New System.Drawing.Point(128, 16)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.Size = New System.Drawing.Size(80, 16)
        Me.lblImporte.TabIndex = 103
        Me.lblImporte.Text = "Importe"
        Me.lblImporte.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblImporte, "Importe del documento")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(384, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "Dias"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label9, "Dias de crédito")
        '
        'txtDias
        '
        Me.txtDias.Location = New System.Drawing.Point(384, 32)
        Me.txtDias.MaxLength = 3
        Me.txtDias.Name = "txtDias"
        Me.txtDias.Size = New System.Drawing.Size(32, 20)
        Me.txtDias.TabIndex = 5
        Me.txtDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDias, "Dias de crédito")
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "TM"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Tipo de movimiento")
        '
        'txtCli
        '
        Me.txtCli.ContextMenu = Me.cmnuCli
        Me.txtCli.Location = New System.Drawing.Point(8, 32)
        Me.txtCli.MaxLength = 5
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(48, 20)
        Me.txtCli.TabIndex = 0
        Me.txtCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCli, "Clic derecho para consultar clientes")
        '
        'cmnuCli
        '
        Me.cmnuCli.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConCli, Me.mnuAltCli, Me.MenuItem1, Me.mnuRegCrePos, Me.MenuItem3})
        '
        'mnuConCli
        '
        Me.mnuConCli.Index = 0
        Me.mnuConCli.Text = "Consultar clientes"
        '
        'mnuAltCli
        '
        Me.mnuAltCli.Index = 1
        Me.mnuAltCli.Text = "&Alta de clientes"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'mnuRegCrePos
        '
        Me.mnuRegCrePos.Index = 3
        Me.mnuRegCrePos.Text = "Registrar Créditos Pos"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "-"
        '
        'txtImp
        '
        Me.txtImp.Location = New System.Drawing.Point(128, 33)
        Me.txtImp.MaxLength = 12
        Me.txtImp.Name = "txtImp"
        Me.txtImp.Size = New System.Drawing.Size(80, 20)
        Me.txtImp.TabIndex = 2
        Me.txtImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImp, "Importe del documento")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(64, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(384, 16)
        Me.Label11.TabIndex = 103
        Me.Label11.Text = "Datos generales del cliente"
        Me.ToolTip1.SetToolTip(Me.Label11, "Datos generales del cliente")
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(88, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 16)
        Me.Label19.TabIndex = 115
        Me.Label19.Text = "Num"
        Me.ToolTip1.SetToolTip(Me.Label19, "Número de documento")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Cargos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "Total de cargos")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(88, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Abonos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de abonos")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(168, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo actual")
        '
        'lblCar
        '
        Me.lblCar.ForeColor = System.Drawing.Color.DimGray
        Me.lblCar.Location = New System.Drawing.Point(8, 24)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(80, 20)
        Me.lblCar.TabIndex = 109
        Me.lblCar.Text = "1.00"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total de cargos")
        '
        'lblAbo
        '
        Me.lblAbo.ForeColor = System.Drawing.Color.DimGray
        Me.lblAbo.Location = New System.Drawing.Point(88, 24)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(80, 20)
        Me.lblAbo.TabIndex = 110
        Me.lblAbo.Text = "1.00"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total de abonos")
        '
        'lblSal
        '
        Me.lblSal.ForeColor = System.Drawing.Color.DimGray
        Me.lblSal.Location = New System.Drawing.Point(168, 24)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(80, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "1.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo actual")
        '
        'lblLim
        '
        Me.lblLim.ForeColor = System.Drawing.Color.DimGray
        Me.lblLim.Location = New System.Drawing.Point(256, 24)
        Me.lblLim.Name = "lblLim"
        Me.lblLim.Size = New System.Drawing.Size(80, 20)
        Me.lblLim.TabIndex = 113
        Me.lblLim.Text = "1.00"
        Me.lblLim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblLim, "Límite de crédito")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(256, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 112
        Me.Label22.Text = "Limite"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label22, "Límite de crédito")
        '
        'lblDis
        '
        Me.lblDis.ForeColor = System.Drawing.Color.DimGray
        Me.lblDis.Location = New System.Drawing.Point(336, 24)
        Me.lblDis.Name = "lblDis"
        Me.lblDis.Size = New System.Drawing.Size(80, 20)
        Me.lblDis.TabIndex = 115
        Me.lblDis.Text = "1.00"
        Me.lblDis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDis, "Crédito disponible")
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(336, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 16)
        Me.Label24.TabIndex = 114
        Me.Label24.Text = "Disponible"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label24, "Crédito disponible")
        '
        'txtTca
        '
        Me.txtTca.ContextMenu = Me.cmnuDoc
        Me.txtTca.Location = New System.Drawing.Point(336, 24)
        Me.txtTca.MaxLength = 12
        Me.txtTca.Name = "txtTca"
        Me.txtTca.Size = New System.Drawing.Size(80, 20)
        Me.txtTca.TabIndex = 1
        Me.txtTca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTca, "Tipo de cambio")
        '
        'cmnuDoc
        '
        Me.cmnuDoc.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConDoc})
        '
        'mnuConDoc
        '
        Me.mnuConDoc.Index = 0
        Me.mnuConDoc.Text = "&Consultar documentos"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(336, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 106
        Me.Label15.Text = "Tipo cambio"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label15, "Importe del documento")
        '
        'txtBan
        '
        Me.txtBan.ContextMenu = Me.cmnConBan
        Me.txtBan.Location = New System.Drawing.Point(64, 8)
        Me.txtBan.MaxLength = 2
        Me.txtBan.Name = "txtBan"
        Me.txtBan.Size = New System.Drawing.Size(24, 20)
        Me.txtBan.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtBan, "Clic derecho para consultar bancos. Número del banco")
        '
        'cmnConBan
        '
        Me.cmnConBan.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConBan, Me.mniAltBanl})
        '
        'mniConBan
        '
        Me.mniConBan.Index = 0
        Me.mniConBan.Text = "&Consultar Bancos"
        '
        'mniAltBanl
        '
        Me.mniAltBanl.Index = 1
        Me.mniAltBanl.Text = "&Alta Bancos"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 20)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Banco"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label17, "Banco")
        '
        'lblNombreBanco
        '
        Me.lblNombreBanco.ForeColor = System.Drawing.Color.DimGray
        Me.lblNombreBanco.Location = New System.Drawing.Point(88, 8)
        Me.lblNombreBanco.Name = "lblNombreBanco"
        Me.lblNombreBanco.Size = New System.Drawing.Size(264, 20)
        Me.lblNombreBanco.TabIndex = 116
        Me.lblNombreBanco.Text = "BANCO"
        Me.lblNombreBanco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNombreBanco, "Descripción de la cuenta bancaria")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 20)
        Me.Label20.TabIndex = 117
        Me.Label20.Text = "Cuenta"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label20, "Cuenta bancaria")
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 20)
        Me.Label21.TabIndex = 118
        Me.Label21.Text = "Sucursal"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label21, "Sucursal del Banco")
        '
        'lblCuentaBanco
        '
        Me.lblCuentaBanco.ForeColor = System.Drawing.Color.DimGray
        Me.lblCuentaBanco.Location = New System.Drawing.Point(88, 48)
        Me.lblCuentaBanco.Name = "lblCuentaBanco"
        Me.lblCuentaBanco.Size = New System.Drawing.Size(176, 20)
        Me.lblCuentaBanco.TabIndex = 119
        Me.lblCuentaBanco.Text = "CUENTA"
        Me.lblCuentaBanco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCuentaBanco, "Descripción de la cuenta bancaria")
        '
        'lblSucursalBanco
        '
        Me.lblSucursalBanco.ForeColor = System.Drawing.Color.DimGray
        Me.lblSucursalBanco.Location = New System.Drawing.Point(88, 68)
        Me.lblSucursalBanco.Name = "lblSucursalBanco"
        Me.lblSucursalBanco.Size = New System.Drawing.Size(232, 20)
        Me.lblSucursalBanco.TabIndex = 120
        Me.lblSucursalBanco.Text = "SUCURSAL"
        Me.lblSucursalBanco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSucursalBanco, "Sucursal del Banco")
        '
        'lblCtaContab
        '
        Me.lblCtaContab.ForeColor = System.Drawing.Color.DimGray
        Me.lblCtaContab.Location = New System.Drawing.Point(88, 28)
        Me.lblCtaContab.Name = "lblCtaContab"
        Me.lblCtaContab.Size = New System.Drawing.Size(176, 20)
        Me.lblCtaContab.TabIndex = 121
        Me.lblCtaContab.Text = "CUENTA"
        Me.lblCtaContab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCtaContab, "Descripción de la cuenta contable del banco")
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 20)
        Me.Label27.TabIndex = 122
        Me.Label27.Text = "Cta Contable"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label27, "Cuenta contable del Banco")
        '
        'lblSaldo
        '
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldo.ForeColor = System.Drawing.Color.DimGray
        Me.lblSaldo.Location = New System.Drawing.Point(360, 24)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(88, 20)
        Me.lblSaldo.TabIndex = 124
        Me.lblSaldo.Text = "1.00"
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSaldo, "Saldo en cuenta bancaria")
        '
        'lblSaldoMon
        '
        Me.lblSaldoMon.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldoMon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoMon.Location = New System.Drawing.Point(360, 8)
        Me.lblSaldoMon.Name = "lblSaldoMon"
        Me.lblSaldoMon.Size = New System.Drawing.Size(88, 16)
        Me.lblSaldoMon.TabIndex = 123
        Me.lblSaldoMon.Text = "Saldo"
        Me.lblSaldoMon.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSaldoMon, "Saldo en la cuenta")
        '
        'PicLogoBanco
        '
        Me.PicLogoBanco.Location = New System.Drawing.Point(312, 45)
        Me.PicLogoBanco.Name = "PicLogoBanco"
        Me.PicLogoBanco.Size = New System.Drawing.Size(136, 24)
        Me.PicLogoBanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoBanco.TabIndex = 125
        Me.PicLogoBanco.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicLogoBanco, "Logo del banco")
        '
        'lblTipPol
        '
        Me.lblTipPol.ForeColor = System.Drawing.Color.Blue
        Me.lblTipPol.Location = New System.Drawing.Point(392, 72)
        Me.lblTipPol.Name = "lblTipPol"
        Me.lblTipPol.Size = New System.Drawing.Size(24, 20)
        Me.lblTipPol.TabIndex = 116
        Me.lblTipPol.Text = "PD"
        Me.lblTipPol.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTipPol, "Tipo de póliza")
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(392, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 16)
        Me.Label26.TabIndex = 117
        Me.Label26.Text = "Tp"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label26, "Tipo de póliza")
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(8, 72)
        Me.txtDes.MaxLength = 120
        Me.txtDes.Multiline = True
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(368, 32)
        Me.txtDes.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtDes, "Descripción del movimiento")
        '
        'cmbNum
        '
        Me.cmbNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNum.Location = New System.Drawing.Point(88, 32)
        Me.cmbNum.Name = "cmbNum"
        Me.cmbNum.Size = New System.Drawing.Size(40, 21)
        Me.cmbNum.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbNum, "Número de documento")
        '
        'chkAnt
        '
        Me.chkAnt.AutoSize = True
        Me.chkAnt.Location = New System.Drawing.Point(128, 35)
        Me.chkAnt.Name = "chkAnt"
        Me.chkAnt.Size = New System.Drawing.Size(15, 14)
        Me.chkAnt.TabIndex = 118
        Me.ToolTip1.SetToolTip(Me.chkAnt, "Cargar a anticipos en lugar de bancos, al crear póliza ")
        Me.chkAnt.UseVisualStyleBackColor = True
        Me.chkAnt.Visible = False
        '
        'txtIva
        '
        Me.txtIva.Location = New System.Drawing.Point(128, 32)
        Me.txtIva.MaxLength = 12
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(80, 20)
        Me.txtIva.TabIndex = 107
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIva, "Importe de iva")
        '
        'txtUuid
        '
        Me.txtUuid.ContextMenuStrip = Me.cmsConsFolFis
        Me.txtUuid.Location = New System.Drawing.Point(88, 88)
        Me.txtUuid.MaxLength = 36
        Me.txtUuid.Name = "txtUuid"
        Me.txtUuid.Size = New System.Drawing.Size(232, 20)
        Me.txtUuid.TabIndex = 141
        Me.ToolTip1.SetToolTip(Me.txtUuid, "Clic derecho para consultar Folio Fiscal UUID_CFDI")
        '
        'cmsConsFolFis
        '
        Me.cmsConsFolFis.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarFolioFiscalUUIDCFDIToolStripMenuItem})
        Me.cmsConsFolFis.Name = "cmsConsFolFis"
        Me.cmsConsFolFis.Size = New System.Drawing.Size(243, 26)
        '
        'ConsultarFolioFiscalUUIDCFDIToolStripMenuItem
        '
        Me.ConsultarFolioFiscalUUIDCFDIToolStripMenuItem.Name = "ConsultarFolioFiscalUUIDCFDIToolStripMenuItem"
        Me.ConsultarFolioFiscalUUIDCFDIToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ConsultarFolioFiscalUUIDCFDIToolStripMenuItem.Text = "&Consultar folio fiscal UUID_CFDI"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 20)
        Me.Label28.TabIndex = 140
        Me.Label28.Text = "Folio Fiscal"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label28, "Folio Fiscal UUID_CFDI")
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
        'cmnuAlm
        '
        Me.cmnuAlm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConAlm, Me.mnuAltAlm})
        '
        'mnuConAlm
        '
        Me.mnuConAlm.Index = 0
        Me.mnuConAlm.Text = "&Consultar almacenes"
        '
        'mnuAltAlm
        '
        Me.mnuAltAlm.Index = 1
        Me.mnuAltAlm.Text = "&Alta de almacenes"
        '
        'txtDoc
        '
        Me.txtDoc.ContextMenu = Me.cmnuDoc
        Me.txtDoc.Location = New System.Drawing.Point(8, 32)
        Me.txtDoc.MaxLength = 12
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(80, 20)
        Me.txtDoc.TabIndex = 0
        Me.txtDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmnuCom
        '
        Me.cmnuCom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConCom, Me.mnuModFacCom})
        '
        'mnuConCom
        '
        Me.mnuConCom.Index = 0
        Me.mnuConCom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConFacRes, Me.mnuConFacDet})
        Me.mnuConCom.Text = "&Consultar facturas"
        '
        'mnuConFacRes
        '
        Me.mnuConFacRes.Index = 0
        Me.mnuConFacRes.Text = "&Resúmen"
        '
        'mnuConFacDet
        '
        Me.mnuConFacDet.Index = 1
        Me.mnuConFacDet.Text = "&Detalle"
        '
        'mnuModFacCom
        '
        Me.mnuModFacCom.Index = 1
        Me.mnuModFacCom.Text = "&Modificar facturas"
        '
        'cmnuIva
        '
        Me.cmnuIva.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConIva, Me.mnuAltIva})
        '
        'mnuConIva
        '
        Me.mnuConIva.Index = 0
        Me.mnuConIva.Text = "&Consultar tablas de iva"
        '
        'mnuAltIva
        '
        Me.mnuAltIva.Index = 1
        Me.mnuAltIva.Text = "&Alta de tablas de iva"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.gb2)
        Me.GroupBox1.Controls.Add(Me.gb3)
        Me.GroupBox1.Controls.Add(Me.lblCiu)
        Me.GroupBox1.Controls.Add(Me.lblDom)
        Me.GroupBox1.Controls.Add(Me.lblCli)
        Me.GroupBox1.Controls.Add(Me.gb1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(904, 224)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtUuid)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.lblLeyMon)
        Me.GroupBox4.Controls.Add(Me.PicLogoBanco)
        Me.GroupBox4.Controls.Add(Me.lblSaldo)
        Me.GroupBox4.Controls.Add(Me.lblSaldoMon)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.lblCtaContab)
        Me.GroupBox4.Controls.Add(Me.lblSucursalBanco)
        Me.GroupBox4.Controls.Add(Me.lblCuentaBanco)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.txtBan)
        Me.GroupBox4.Controls.Add(Me.lblNombreBanco)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 111)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(456, 112)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'lblLeyMon
        '
        Me.lblLeyMon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeyMon.Location = New System.Drawing.Point(312, 28)
        Me.lblLeyMon.Name = "lblLeyMon"
        Me.lblLeyMon.Size = New System.Drawing.Size(48, 16)
        Me.lblLeyMon.TabIndex = 126
        Me.lblLeyMon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblDis)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.lblLim)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.lblSal)
        Me.GroupBox3.Controls.Add(Me.lblAbo)
        Me.GroupBox3.Controls.Add(Me.lblCar)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(472, 175)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(424, 48)
        Me.GroupBox3.TabIndex = 63
        Me.GroupBox3.TabStop = False
        '
        'gb2
        '
        Me.gb2.Controls.Add(Me.txtTca)
        Me.gb2.Controls.Add(Me.Label15)
        Me.gb2.Controls.Add(Me.lblNat)
        Me.gb2.Controls.Add(Me.Label6)
        Me.gb2.Controls.Add(Me.Label1)
        Me.gb2.Controls.Add(Me.Label5)
        Me.gb2.Controls.Add(Me.txtTip)
        Me.gb2.Controls.Add(Me.lblTip)
        Me.gb2.Location = New System.Drawing.Point(472, 8)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(424, 48)
        Me.gb2.TabIndex = 1
        Me.gb2.TabStop = False
        '
        'gb3
        '
        Me.gb3.Controls.Add(Me.chkAnt)
        Me.gb3.Controls.Add(Me.Label26)
        Me.gb3.Controls.Add(Me.lblTipPol)
        Me.gb3.Controls.Add(Me.Label19)
        Me.gb3.Controls.Add(Me.txtImp)
        Me.gb3.Controls.Add(Me.txtDoc)
        Me.gb3.Controls.Add(Me.txtDias)
        Me.gb3.Controls.Add(Me.Label9)
        Me.gb3.Controls.Add(Me.lblImporte)
        Me.gb3.Controls.Add(Me.Label2)
        Me.gb3.Controls.Add(Me.Label16)
        Me.gb3.Controls.Add(Me.dtpFec)
        Me.gb3.Controls.Add(Me.Label3)
        Me.gb3.Controls.Add(Me.dtpVen)
        Me.gb3.Controls.Add(Me.Label7)
        Me.gb3.Controls.Add(Me.txtDes)
        Me.gb3.Controls.Add(Me.cmbNum)
        Me.gb3.Controls.Add(Me.txtIva)
        Me.gb3.Location = New System.Drawing.Point(472, 63)
        Me.gb3.Name = "gb3"
        Me.gb3.Size = New System.Drawing.Size(424, 112)
        Me.gb3.TabIndex = 2
        Me.gb3.TabStop = False
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.Label8)
        Me.gb1.Controls.Add(Me.Label10)
        Me.gb1.Controls.Add(Me.Label4)
        Me.gb1.Controls.Add(Me.Label18)
        Me.gb1.Controls.Add(Me.txtCli)
        Me.gb1.Controls.Add(Me.Label11)
        Me.gb1.Location = New System.Drawing.Point(8, 15)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(456, 96)
        Me.gb1.TabIndex = 0
        Me.gb1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(101, -2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 15)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "Procesando.."
        Me.Label8.Visible = False
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(208, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Cliente"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(60, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(390, 56)
        Me.Label18.TabIndex = 63
        '
        'fraPoliza
        '
        Me.fraPoliza.Controls.Add(Me.grdCdx2)
        Me.fraPoliza.Location = New System.Drawing.Point(8, 264)
        Me.fraPoliza.Name = "fraPoliza"
        Me.fraPoliza.Size = New System.Drawing.Size(904, 340)
        Me.fraPoliza.TabIndex = 4
        Me.fraPoliza.TabStop = False
        '
        'fraPoliza2
        '
        Me.fraPoliza2.Controls.Add(Me.lblReg2)
        Me.fraPoliza2.Controls.Add(Me.lblHaber)
        Me.fraPoliza2.Controls.Add(Me.lblDebe)
        Me.fraPoliza2.Location = New System.Drawing.Point(632, 609)
        Me.fraPoliza2.Name = "fraPoliza2"
        Me.fraPoliza2.Size = New System.Drawing.Size(280, 32)
        Me.fraPoliza2.TabIndex = 117
        Me.fraPoliza2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(8, 256)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(904, 8)
        Me.GroupBox2.TabIndex = 96
        Me.GroupBox2.TabStop = False
        '
        'grdDoc
        '
        Me.grdDoc.DataMember = ""
        Me.grdDoc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc.Location = New System.Drawing.Point(120, 617)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.Size = New System.Drawing.Size(24, 24)
        Me.grdDoc.TabIndex = 118
        Me.grdDoc.Visible = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 619)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 219
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.ImprimirToolStripButton, Me.ToolStripSeparator2, Me.TransferirToolStripButton, Me.LimpiaToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(918, 44)
        Me.ToolStrip1.TabIndex = 224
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
        'ImprimirToolStripButton
        '
        Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"), System.Drawing.Image)
        Me.ImprimirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
        Me.ImprimirToolStripButton.Size = New System.Drawing.Size(57, 41)
        Me.ImprimirToolStripButton.Text = "&Imprimir"
        Me.ImprimirToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'TransferirToolStripButton
        '
        Me.TransferirToolStripButton.Image = CType(resources.GetObject("TransferirToolStripButton.Image"), System.Drawing.Image)
        Me.TransferirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TransferirToolStripButton.Name = "TransferirToolStripButton"
        Me.TransferirToolStripButton.Size = New System.Drawing.Size(60, 41)
        Me.TransferirToolStripButton.Text = "&Transferir"
        Me.TransferirToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TransferirToolStripButton.ToolTipText = "Transferir Movimientos del año pasado"
        '
        'LimpiaToolStripButton1
        '
        Me.LimpiaToolStripButton1.Image = CType(resources.GetObject("LimpiaToolStripButton1.Image"), System.Drawing.Image)
        Me.LimpiaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LimpiaToolStripButton1.Name = "LimpiaToolStripButton1"
        Me.LimpiaToolStripButton1.Size = New System.Drawing.Size(63, 41)
        Me.LimpiaToolStripButton1.Text = "&Recibo EP"
        Me.LimpiaToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.LimpiaToolStripButton1.ToolTipText = "Recibo electrónico de pago"
        '
        'panCnt
        '
        Me.panCnt.Controls.Add(Me.lblBDCnt)
        Me.panCnt.Controls.Add(Me.PictureBox2)
        Me.panCnt.Location = New System.Drawing.Point(568, 609)
        Me.panCnt.Name = "panCnt"
        Me.panCnt.Size = New System.Drawing.Size(48, 45)
        Me.panCnt.TabIndex = 239
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 44
        Me.PictureBox2.TabStop = False
        '
        'CtaC
        '
        Me.CtaC.Format = ""
        Me.CtaC.FormatInfo = Nothing
        Me.CtaC.HeaderText = "           Cuenta"
        Me.CtaC.MappingName = "aCta"
        Me.CtaC.NullText = ""
        Me.CtaC.ReadOnly = True
        Me.CtaC.Width = 115
        '
        'DescripC
        '
        Me.DescripC.Format = ""
        Me.DescripC.FormatInfo = Nothing
        Me.DescripC.HeaderText = "Descripción"
        Me.DescripC.MappingName = "aNom"
        Me.DescripC.NullText = ""
        Me.DescripC.ReadOnly = True
        Me.DescripC.Width = 225
        '
        'ConcepC
        '
        Me.ConcepC.Format = ""
        Me.ConcepC.FormatInfo = Nothing
        Me.ConcepC.HeaderText = "                                          Concepto"
        Me.ConcepC.MappingName = "aDes"
        Me.ConcepC.NullText = ""
        Me.ConcepC.ReadOnly = True
        Me.ConcepC.Width = 312
        '
        'DebeC
        '
        Me.DebeC.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DebeC.Format = "#,##0.00"
        Me.DebeC.FormatInfo = Nothing
        Me.DebeC.HeaderText = "Debe  ."
        Me.DebeC.MappingName = "aDeb"
        Me.DebeC.NullText = ""
        Me.DebeC.ReadOnly = True
        Me.DebeC.Width = 110
        '
        'HaberC
        '
        Me.HaberC.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.HaberC.Format = "#,##0.00"
        Me.HaberC.FormatInfo = Nothing
        Me.HaberC.HeaderText = "Haber  ."
        Me.HaberC.MappingName = "aHab"
        Me.HaberC.NullText = ""
        Me.HaberC.ReadOnly = True
        Me.HaberC.Width = 110
        '
        'frmCxc_Movimientos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(918, 656)
        Me.Controls.Add(Me.panCnt)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.grdDoc)
        Me.Controls.Add(Me.fraPoliza2)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.fraPoliza)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_Movimientos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Registrar Movimientos de Cargos y Abonos"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsConsFolFis.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.gb2.ResumeLayout(False)
        Me.gb2.PerformLayout()
        Me.gb3.ResumeLayout(False)
        Me.gb3.PerformLayout()
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        Me.fraPoliza.ResumeLayout(False)
        Me.fraPoliza2.ResumeLayout(False)
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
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
