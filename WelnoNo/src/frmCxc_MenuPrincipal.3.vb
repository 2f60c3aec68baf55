#Region "Option Statements"

Option Strict On
Option Explicit On
#End Region

Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_MenuPrincipal))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblVer = New System.Windows.Forms.Label
        Me.lblNomMes = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar
        Me.sbpNumeroEmpresa = New System.Windows.Forms.StatusBarPanel
        Me.sbpNombreEmpresa = New System.Windows.Forms.StatusBarPanel
        Me.sbpNumeroUsuario = New System.Windows.Forms.StatusBarPanel
        Me.sbpNombreUsuario = New System.Windows.Forms.StatusBarPanel
        Me.Conexion = New System.Windows.Forms.StatusBarPanel
        Me.sbpServidorAutorizado = New System.Windows.Forms.StatusBarPanel
        Me.sbpLicenciaPc = New System.Windows.Forms.StatusBarPanel
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.picNet = New System.Windows.Forms.PictureBox
        Me.PicLogoF = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.picLogoM = New System.Windows.Forms.PictureBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.AltasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Movimientos1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CargosMúltiplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.TipoDeMovimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CiudadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.GruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeleccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CatálogosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClientesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.TiposDeMovimiento2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CiudadesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.GruposToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SeleccionesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.DocumentosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.Movimientos3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaldoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.AntiguedadDeSaldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.EstadosDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MantenimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParámetrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Movimientos4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.ModificarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BorrarDocumentosPagadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ConsultarSeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BorrarSeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CierreAnualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuditoriaErpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ACercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistrarDocumentosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CalculadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualDeoperaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualDeactualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(395, 513)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(168, 27)
        Me.lblMsgBD.TabIndex = 117
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        Me.lblMsgBD.Visible = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(221, 513)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 27)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Interfase a Operación inactivada.  BDOpe_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.Label1, "Interfase a Contabilidad inactivada.")
        Me.Label1.Visible = False
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.BackColor = System.Drawing.Color.Transparent
        Me.lblVer.Font = New System.Drawing.Font("Roboto", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVer.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblVer.Location = New System.Drawing.Point(46, 554)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(144, 18)
        Me.lblVer.TabIndex = 140
        Me.lblVer.Text = "Versión  1.1.2.10501"
        Me.ToolTip1.SetToolTip(Me.lblVer, "Versión")
        '
        'lblNomMes
        '
        Me.lblNomMes.AutoSize = True
        Me.lblNomMes.BackColor = System.Drawing.Color.Transparent
        Me.lblNomMes.Font = New System.Drawing.Font("Roboto", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblNomMes.Location = New System.Drawing.Point(247, 553)
        Me.lblNomMes.Name = "lblNomMes"
        Me.lblNomMes.Size = New System.Drawing.Size(84, 18)
        Me.lblNomMes.TabIndex = 145
        Me.lblNomMes.Text = "Septiembre"
        Me.ToolTip1.SetToolTip(Me.lblNomMes, "Mes de operación")
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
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
        Me.imlToolBar.Images.SetKeyName(15, "REFBAR.ICO")
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 574)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpNumeroEmpresa, Me.sbpNombreEmpresa, Me.sbpNumeroUsuario, Me.sbpNombreUsuario, Me.Conexion, Me.sbpServidorAutorizado, Me.sbpLicenciaPc})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(640, 22)
        Me.sbaPrincipal.SizingGrip = False
        Me.sbaPrincipal.TabIndex = 23
        Me.sbaPrincipal.Visible = False
        '
        'sbpNumeroEmpresa
        '
        Me.sbpNumeroEmpresa.Icon = CType(resources.GetObject("sbpNumeroEmpresa.Icon"), System.Drawing.Icon)
        Me.sbpNumeroEmpresa.Name = "sbpNumeroEmpresa"
        Me.sbpNumeroEmpresa.ToolTipText = "Número de licencia autorizada"
        Me.sbpNumeroEmpresa.Width = 65
        '
        'sbpNombreEmpresa
        '
        Me.sbpNombreEmpresa.Name = "sbpNombreEmpresa"
        Me.sbpNombreEmpresa.ToolTipText = "Nombre de empresa autorizada"
        Me.sbpNombreEmpresa.Width = 230
        '
        'sbpNumeroUsuario
        '
        Me.sbpNumeroUsuario.Icon = CType(resources.GetObject("sbpNumeroUsuario.Icon"), System.Drawing.Icon)
        Me.sbpNumeroUsuario.Name = "sbpNumeroUsuario"
        Me.sbpNumeroUsuario.ToolTipText = "Número de usuario"
        Me.sbpNumeroUsuario.Width = 55
        '
        'sbpNombreUsuario
        '
        Me.sbpNombreUsuario.Name = "sbpNombreUsuario"
        Me.sbpNombreUsuario.ToolTipText = "Nombre de usuario"
        Me.sbpNombreUsuario.Width = 230
        '
        'Conexion
        '
        Me.Conexion.Icon = CType(resources.GetObject("Conexion.Icon"), System.Drawing.Icon)
        Me.Conexion.Name = "Conexion"
        Me.Conexion.ToolTipText = "Conexión"
        Me.Conexion.Width = 70
        '
        'sbpServidorAutorizado
        '
        Me.sbpServidorAutorizado.Icon = CType(resources.GetObject("sbpServidorAutorizado.Icon"), System.Drawing.Icon)
        Me.sbpServidorAutorizado.Name = "sbpServidorAutorizado"
        Me.sbpServidorAutorizado.ToolTipText = "Servidor Autorizado"
        Me.sbpServidorAutorizado.Width = 200
        '
        'sbpLicenciaPc
        '
        Me.sbpLicenciaPc.Name = "sbpLicenciaPc"
        Me.sbpLicenciaPc.ToolTipText = "Licencia Pc autorizada"
        Me.sbpLicenciaPc.Width = 50
        '
        'PicLogo
        '
        Me.PicLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 452)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 88)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 25
        Me.PicLogo.TabStop = False
        Me.PicLogo.Visible = False
        '
        'picNet
        '
        Me.picNet.Image = CType(resources.GetObject("picNet.Image"), System.Drawing.Image)
        Me.picNet.Location = New System.Drawing.Point(142, 475)
        Me.picNet.Name = "picNet"
        Me.picNet.Size = New System.Drawing.Size(56, 32)
        Me.picNet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNet.TabIndex = 135
        Me.picNet.TabStop = False
        Me.picNet.Visible = False
        '
        'PicLogoF
        '
        Me.PicLogoF.Image = CType(resources.GetObject("PicLogoF.Image"), System.Drawing.Image)
        Me.PicLogoF.Location = New System.Drawing.Point(118, 513)
        Me.PicLogoF.Name = "PicLogoF"
        Me.PicLogoF.Size = New System.Drawing.Size(80, 24)
        Me.PicLogoF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoF.TabIndex = 137
        Me.PicLogoF.TabStop = False
        Me.PicLogoF.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.ImageList = Me.imlToolBar
        Me.Label2.Location = New System.Drawing.Point(7, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(364, 36)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "CUENTAS POR COBRAR"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picLogoM
        '
        Me.picLogoM.BackColor = System.Drawing.Color.Transparent
        Me.picLogoM.BackgroundImage = CType(resources.GetObject("picLogoM.BackgroundImage"), System.Drawing.Image)
        Me.picLogoM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLogoM.Location = New System.Drawing.Point(71, 238)
        Me.picLogoM.Name = "picLogoM"
        Me.picLogoM.Size = New System.Drawing.Size(204, 85)
        Me.picLogoM.TabIndex = 139
        Me.picLogoM.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltasToolStripMenuItem, Me.ReportesToolStripMenuItem, Me.MantenimientoToolStripMenuItem, Me.ACercaDeToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(640, 27)
        Me.MenuStrip1.TabIndex = 144
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AltasToolStripMenuItem
        '
        Me.AltasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Movimientos1ToolStripMenuItem, Me.ToolStripSeparator1, Me.ClientesToolStripMenuItem, Me.ToolStripMenuItem1, Me.TipoDeMovimientoToolStripMenuItem, Me.CiudadesToolStripMenuItem, Me.ToolStripMenuItem3, Me.GruposToolStripMenuItem, Me.SeleccionesToolStripMenuItem, Me.ToolStripSeparator2})
        Me.AltasToolStripMenuItem.Image = CType(resources.GetObject("AltasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AltasToolStripMenuItem.Name = "AltasToolStripMenuItem"
        Me.AltasToolStripMenuItem.Size = New System.Drawing.Size(67, 23)
        Me.AltasToolStripMenuItem.Text = "&Altas"
        '
        'Movimientos1ToolStripMenuItem
        '
        Me.Movimientos1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimientosToolStripMenuItem, Me.CargosMúltiplesToolStripMenuItem})
        Me.Movimientos1ToolStripMenuItem.Image = CType(resources.GetObject("Movimientos1ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Movimientos1ToolStripMenuItem.Name = "Movimientos1ToolStripMenuItem"
        Me.Movimientos1ToolStripMenuItem.Size = New System.Drawing.Size(200, 24)
        Me.Movimientos1ToolStripMenuItem.Text = "&Movimientos"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.Image = CType(resources.GetObject("MovimientosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.MovimientosToolStripMenuItem.Text = "&Movimientos"
        '
        'CargosMúltiplesToolStripMenuItem
        '
        Me.CargosMúltiplesToolStripMenuItem.Image = CType(resources.GetObject("CargosMúltiplesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CargosMúltiplesToolStripMenuItem.Name = "CargosMúltiplesToolStripMenuItem"
        Me.CargosMúltiplesToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.CargosMúltiplesToolStripMenuItem.Text = "&Cargos múltiples"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(197, 6)
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Image = CType(resources.GetObject("ClientesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(200, 24)
        Me.ClientesToolStripMenuItem.Text = "&Clientes"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(197, 6)
        '
        'TipoDeMovimientoToolStripMenuItem
        '
        Me.TipoDeMovimientoToolStripMenuItem.Image = CType(resources.GetObject("TipoDeMovimientoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TipoDeMovimientoToolStripMenuItem.Name = "TipoDeMovimientoToolStripMenuItem"
        Me.TipoDeMovimientoToolStripMenuItem.Size = New System.Drawing.Size(200, 24)
        Me.TipoDeMovimientoToolStripMenuItem.Text = "&Tipo de movimiento"
        '
        'CiudadesToolStripMenuItem
        '
        Me.CiudadesToolStripMenuItem.Image = CType(resources.GetObject("CiudadesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CiudadesToolStripMenuItem.Name = "CiudadesToolStripMenuItem"
        Me.CiudadesToolStripMenuItem.Size = New System.Drawing.Size(200, 24)
        Me.CiudadesToolStripMenuItem.Text = "C&iudades"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(197, 6)
        '
        'GruposToolStripMenuItem
        '
        Me.GruposToolStripMenuItem.Image = CType(resources.GetObject("GruposToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GruposToolStripMenuItem.Name = "GruposToolStripMenuItem"
        Me.GruposToolStripMenuItem.Size = New System.Drawing.Size(200, 24)
        Me.GruposToolStripMenuItem.Text = "&Grupos"
        '
        'SeleccionesToolStripMenuItem
        '
        Me.SeleccionesToolStripMenuItem.Image = CType(resources.GetObject("SeleccionesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SeleccionesToolStripMenuItem.Name = "SeleccionesToolStripMenuItem"
        Me.SeleccionesToolStripMenuItem.Size = New System.Drawing.Size(200, 24)
        Me.SeleccionesToolStripMenuItem.Text = "&Selecciones"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(197, 6)
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CatálogosToolStripMenuItem, Me.ToolStripMenuItem2, Me.DocumentosToolStripMenuItem1, Me.ToolStripMenuItem5, Me.Movimientos3ToolStripMenuItem, Me.SaldoDeClientesToolStripMenuItem, Me.ToolStripMenuItem6, Me.AntiguedadDeSaldosToolStripMenuItem, Me.ToolStripMenuItem7, Me.EstadosDeCuentaToolStripMenuItem})
        Me.ReportesToolStripMenuItem.Image = CType(resources.GetObject("ReportesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Size = New System.Drawing.Size(91, 23)
        Me.ReportesToolStripMenuItem.Text = "&Reportes"
        '
        'CatálogosToolStripMenuItem
        '
        Me.CatálogosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem1, Me.ToolStripMenuItem4, Me.TiposDeMovimiento2ToolStripMenuItem1, Me.CiudadesToolStripMenuItem1, Me.ToolStripMenuItem8, Me.GruposToolStripMenuItem1, Me.SeleccionesToolStripMenuItem1, Me.ToolStripMenuItem9})
        Me.CatálogosToolStripMenuItem.Image = CType(resources.GetObject("CatálogosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CatálogosToolStripMenuItem.Name = "CatálogosToolStripMenuItem"
        Me.CatálogosToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.CatálogosToolStripMenuItem.Text = "C&atálogos"
        '
        'ClientesToolStripMenuItem1
        '
        Me.ClientesToolStripMenuItem1.Image = CType(resources.GetObject("ClientesToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ClientesToolStripMenuItem1.Name = "ClientesToolStripMenuItem1"
        Me.ClientesToolStripMenuItem1.Size = New System.Drawing.Size(206, 24)
        Me.ClientesToolStripMenuItem1.Text = "&Clientes"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(203, 6)
        '
        'TiposDeMovimiento2ToolStripMenuItem1
        '
        Me.TiposDeMovimiento2ToolStripMenuItem1.Image = CType(resources.GetObject("TiposDeMovimiento2ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.TiposDeMovimiento2ToolStripMenuItem1.Name = "TiposDeMovimiento2ToolStripMenuItem1"
        Me.TiposDeMovimiento2ToolStripMenuItem1.Size = New System.Drawing.Size(206, 24)
        Me.TiposDeMovimiento2ToolStripMenuItem1.Text = "&Tipos de movimiento"
        '
        'CiudadesToolStripMenuItem1
        '
        Me.CiudadesToolStripMenuItem1.Image = CType(resources.GetObject("CiudadesToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CiudadesToolStripMenuItem1.Name = "CiudadesToolStripMenuItem1"
        Me.CiudadesToolStripMenuItem1.Size = New System.Drawing.Size(206, 24)
        Me.CiudadesToolStripMenuItem1.Text = "&Ciudades"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(203, 6)
        '
        'GruposToolStripMenuItem1
        '
        Me.GruposToolStripMenuItem1.Image = CType(resources.GetObject("GruposToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.GruposToolStripMenuItem1.Name = "GruposToolStripMenuItem1"
        Me.GruposToolStripMenuItem1.Size = New System.Drawing.Size(206, 24)
        Me.GruposToolStripMenuItem1.Text = "&Grupos"
        '
        'SeleccionesToolStripMenuItem1
        '
        Me.SeleccionesToolStripMenuItem1.Image = CType(resources.GetObject("SeleccionesToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SeleccionesToolStripMenuItem1.Name = "SeleccionesToolStripMenuItem1"
        Me.SeleccionesToolStripMenuItem1.Size = New System.Drawing.Size(206, 24)
        Me.SeleccionesToolStripMenuItem1.Text = "&Selecciones"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(203, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(207, 6)
        '
        'DocumentosToolStripMenuItem1
        '
        Me.DocumentosToolStripMenuItem1.Image = CType(resources.GetObject("DocumentosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DocumentosToolStripMenuItem1.Name = "DocumentosToolStripMenuItem1"
        Me.DocumentosToolStripMenuItem1.Size = New System.Drawing.Size(210, 24)
        Me.DocumentosToolStripMenuItem1.Text = "&Documentos"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(207, 6)
        '
        'Movimientos3ToolStripMenuItem
        '
        Me.Movimientos3ToolStripMenuItem.Image = CType(resources.GetObject("Movimientos3ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Movimientos3ToolStripMenuItem.Name = "Movimientos3ToolStripMenuItem"
        Me.Movimientos3ToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.Movimientos3ToolStripMenuItem.Text = "&Movimientos"
        '
        'SaldoDeClientesToolStripMenuItem
        '
        Me.SaldoDeClientesToolStripMenuItem.Image = CType(resources.GetObject("SaldoDeClientesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaldoDeClientesToolStripMenuItem.Name = "SaldoDeClientesToolStripMenuItem"
        Me.SaldoDeClientesToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.SaldoDeClientesToolStripMenuItem.Text = "&Saldo de clientes"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(207, 6)
        '
        'AntiguedadDeSaldosToolStripMenuItem
        '
        Me.AntiguedadDeSaldosToolStripMenuItem.Image = CType(resources.GetObject("AntiguedadDeSaldosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AntiguedadDeSaldosToolStripMenuItem.Name = "AntiguedadDeSaldosToolStripMenuItem"
        Me.AntiguedadDeSaldosToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.AntiguedadDeSaldosToolStripMenuItem.Text = "&Antigüedad de saldos"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(207, 6)
        '
        'EstadosDeCuentaToolStripMenuItem
        '
        Me.EstadosDeCuentaToolStripMenuItem.Image = CType(resources.GetObject("EstadosDeCuentaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EstadosDeCuentaToolStripMenuItem.Name = "EstadosDeCuentaToolStripMenuItem"
        Me.EstadosDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.EstadosDeCuentaToolStripMenuItem.Text = "&Estados de cuenta"
        '
        'MantenimientoToolStripMenuItem
        '
        Me.MantenimientoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParámetrosToolStripMenuItem, Me.Movimientos4ToolStripMenuItem, Me.BorrarDocumentosPagadosToolStripMenuItem, Me.ToolStripMenuItem11, Me.ConsultarSeguridadToolStripMenuItem, Me.BorrarSeguridadToolStripMenuItem, Me.ToolStripSeparator3, Me.CierreAnualToolStripMenuItem, Me.AuditoriaErpToolStripMenuItem, Me.ToolStripMenuItem16, Me.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem, Me.ToolStripSeparator4})
        Me.MantenimientoToolStripMenuItem.Image = CType(resources.GetObject("MantenimientoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MantenimientoToolStripMenuItem.Name = "MantenimientoToolStripMenuItem"
        Me.MantenimientoToolStripMenuItem.Size = New System.Drawing.Size(131, 23)
        Me.MantenimientoToolStripMenuItem.Text = "&Mantenimiento"
        '
        'ParámetrosToolStripMenuItem
        '
        Me.ParámetrosToolStripMenuItem.Image = CType(resources.GetObject("ParámetrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ParámetrosToolStripMenuItem.Name = "ParámetrosToolStripMenuItem"
        Me.ParámetrosToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.ParámetrosToolStripMenuItem.Text = "&Parámetros"
        '
        'Movimientos4ToolStripMenuItem
        '
        Me.Movimientos4ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.ModificarToolStripMenuItem, Me.BorrarToolStripMenuItem})
        Me.Movimientos4ToolStripMenuItem.Image = CType(resources.GetObject("Movimientos4ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Movimientos4ToolStripMenuItem.Name = "Movimientos4ToolStripMenuItem"
        Me.Movimientos4ToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.Movimientos4ToolStripMenuItem.Text = "&Movimientos"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(132, 6)
        '
        'ModificarToolStripMenuItem
        '
        Me.ModificarToolStripMenuItem.Image = CType(resources.GetObject("ModificarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModificarToolStripMenuItem.Name = "ModificarToolStripMenuItem"
        Me.ModificarToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.ModificarToolStripMenuItem.Text = "&Modificar"
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Image = CType(resources.GetObject("BorrarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.BorrarToolStripMenuItem.Text = "&Borrar"
        '
        'BorrarDocumentosPagadosToolStripMenuItem
        '
        Me.BorrarDocumentosPagadosToolStripMenuItem.Image = CType(resources.GetObject("BorrarDocumentosPagadosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BorrarDocumentosPagadosToolStripMenuItem.Name = "BorrarDocumentosPagadosToolStripMenuItem"
        Me.BorrarDocumentosPagadosToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.BorrarDocumentosPagadosToolStripMenuItem.Text = "&Borrar documentos pagados"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(322, 6)
        '
        'ConsultarSeguridadToolStripMenuItem
        '
        Me.ConsultarSeguridadToolStripMenuItem.Image = CType(resources.GetObject("ConsultarSeguridadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConsultarSeguridadToolStripMenuItem.Name = "ConsultarSeguridadToolStripMenuItem"
        Me.ConsultarSeguridadToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.ConsultarSeguridadToolStripMenuItem.Text = "&Consultar Seguridad"
        '
        'BorrarSeguridadToolStripMenuItem
        '
        Me.BorrarSeguridadToolStripMenuItem.Image = CType(resources.GetObject("BorrarSeguridadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BorrarSeguridadToolStripMenuItem.Name = "BorrarSeguridadToolStripMenuItem"
        Me.BorrarSeguridadToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.BorrarSeguridadToolStripMenuItem.Text = "Borrar &Seguridad"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(322, 6)
        '
        'CierreAnualToolStripMenuItem
        '
        Me.CierreAnualToolStripMenuItem.Image = CType(resources.GetObject("CierreAnualToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CierreAnualToolStripMenuItem.Name = "CierreAnualToolStripMenuItem"
        Me.CierreAnualToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.CierreAnualToolStripMenuItem.Text = "Cierre &anual"
        '
        'AuditoriaErpToolStripMenuItem
        '
        Me.AuditoriaErpToolStripMenuItem.Image = CType(resources.GetObject("AuditoriaErpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AuditoriaErpToolStripMenuItem.Name = "AuditoriaErpToolStripMenuItem"
        Me.AuditoriaErpToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.AuditoriaErpToolStripMenuItem.Text = "&Auditoria Erp CxC - Cnt"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(322, 6)
        '
        'AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem
        '
        Me.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Image = CType(resources.GetObject("AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Name = "AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem"
        Me.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Size = New System.Drawing.Size(325, 24)
        Me.AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Text = "Alta de &Servidor Smtp, Emisor y Mensaje"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(322, 6)
        '
        'ACercaDeToolStripMenuItem
        '
        Me.ACercaDeToolStripMenuItem.Image = CType(resources.GetObject("ACercaDeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ACercaDeToolStripMenuItem.Name = "ACercaDeToolStripMenuItem"
        Me.ACercaDeToolStripMenuItem.Size = New System.Drawing.Size(158, 23)
        Me.ACercaDeToolStripMenuItem.Text = "A&cerca De               "
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrarDocumentosToolStripMenuItem1, Me.CalculadoraToolStripMenuItem, Me.ManualToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Image = CType(resources.GetObject("OpcionesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(125, 23)
        Me.OpcionesToolStripMenuItem.Text = "Acceso &directo"
        '
        'RegistrarDocumentosToolStripMenuItem1
        '
        Me.RegistrarDocumentosToolStripMenuItem1.Image = CType(resources.GetObject("RegistrarDocumentosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.RegistrarDocumentosToolStripMenuItem1.Name = "RegistrarDocumentosToolStripMenuItem1"
        Me.RegistrarDocumentosToolStripMenuItem1.Size = New System.Drawing.Size(212, 24)
        Me.RegistrarDocumentosToolStripMenuItem1.Text = "&Registrar documentos"
        '
        'CalculadoraToolStripMenuItem
        '
        Me.CalculadoraToolStripMenuItem.Image = CType(resources.GetObject("CalculadoraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CalculadoraToolStripMenuItem.Name = "CalculadoraToolStripMenuItem"
        Me.CalculadoraToolStripMenuItem.Size = New System.Drawing.Size(212, 24)
        Me.CalculadoraToolStripMenuItem.Text = "&Calculadora"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualDeoperaciónToolStripMenuItem, Me.ManualDeactualizacionesToolStripMenuItem})
        Me.ManualToolStripMenuItem.Image = CType(resources.GetObject("ManualToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(212, 24)
        Me.ManualToolStripMenuItem.Text = "&Manuales"
        '
        'ManualDeoperaciónToolStripMenuItem
        '
        Me.ManualDeoperaciónToolStripMenuItem.Name = "ManualDeoperaciónToolStripMenuItem"
        Me.ManualDeoperaciónToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.ManualDeoperaciónToolStripMenuItem.Text = "Manual del &usuario"
        '
        'ManualDeactualizacionesToolStripMenuItem
        '
        Me.ManualDeactualizacionesToolStripMenuItem.Name = "ManualDeactualizacionesToolStripMenuItem"
        Me.ManualDeactualizacionesToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.ManualDeactualizacionesToolStripMenuItem.Text = "Manual de &actualizaciones"
        '
        'frmCxc_MenuPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(640, 596)
        Me.Controls.Add(Me.lblNomMes)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.picLogoM)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PicLogoF)
        Me.Controls.Add(Me.picNet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmCxc_MenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas Por Cobrar - Menú Principal"
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
