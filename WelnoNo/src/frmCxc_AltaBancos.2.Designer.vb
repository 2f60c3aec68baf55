Namespace WelnoNo
Partial Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_AltaBancos))
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmnCatCen = New System.Windows.Forms.ContextMenu
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbNalExt = New System.Windows.Forms.ComboBox
        Me.lblCveSat = New System.Windows.Forms.Label
        Me.txtCveSat = New System.Windows.Forms.TextBox
        Me.cmsConBanSat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsBancosSat = New System.Windows.Forms.ToolStripMenuItem
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtForChe = New System.Windows.Forms.TextBox
        Me.cmbBan = New System.Windows.Forms.ComboBox
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.lblFolio = New System.Windows.Forms.Label
        Me.txtDig = New ControlTextBoxEntero.clase_TextBoxEntero
        Me.txtFol = New ControlTextBoxEntero.clase_TextBoxEntero
        Me.txtCtaBan = New ControlTextBoxString.clase_TextBoxString
        Me.txtSuc = New ControlTextBoxString.clase_TextBoxString
        Me.txtNom = New ControlTextBoxString.clase_TextBoxString
        Me.fraCom2 = New System.Windows.Forms.GroupBox
        Me.lblSub3x = New System.Windows.Forms.Label
        Me.lblSub2x = New System.Windows.Forms.Label
        Me.lblSub1x = New System.Windows.Forms.Label
        Me.lblMayorx = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.fraCom = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.txtCc1x = New System.Windows.Forms.TextBox
        Me.cmnuCtaComp = New System.Windows.Forms.ContextMenu
        Me.mniConCatComp = New System.Windows.Forms.MenuItem
        Me.txtcc4x = New System.Windows.Forms.TextBox
        Me.txtcc3x = New System.Windows.Forms.TextBox
        Me.txtcc2x = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.fraCta2 = New System.Windows.Forms.GroupBox
        Me.lblSub3 = New System.Windows.Forms.Label
        Me.lblSub2 = New System.Windows.Forms.Label
        Me.lblSub1 = New System.Windows.Forms.Label
        Me.lblMayor = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraCta = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtCc1 = New System.Windows.Forms.TextBox
        Me.cmnCtaContab = New System.Windows.Forms.ContextMenu
        Me.mniConCatCta = New System.Windows.Forms.MenuItem
        Me.txtCc4 = New System.Windows.Forms.TextBox
        Me.txtCc3 = New System.Windows.Forms.TextBox
        Me.txtCc2 = New System.Windows.Forms.TextBox
        Me.fraMon = New System.Windows.Forms.GroupBox
        Me.rad2 = New System.Windows.Forms.RadioButton
        Me.rad1 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBan = New System.Windows.Forms.TextBox
        Me.nudMaxMov = New System.Windows.Forms.NumericUpDown
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsConBancos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuConBancos = New System.Windows.Forms.ToolStripMenuItem
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CtaCntToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ComDlsToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.LogoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ConsultaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.cmsConBanSat.SuspendLayout()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCom2.SuspendLayout()
        Me.fraCom.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.fraCta2.SuspendLayout()
        Me.fraCta.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.fraMon.SuspendLayout()
        CType(Me.nudMaxMov, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsConBancos.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'cmnCatCen
        '
        Me.cmnCatCen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuConCatCen})
        '
        'cmnuConCatCen
        '
        Me.cmnuConCatCen.Index = 0
        Me.cmnuConCatCen.Text = "&Consultar bancos"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbNalExt)
        Me.GroupBox1.Controls.Add(Me.lblCveSat)
        Me.GroupBox1.Controls.Add(Me.txtCveSat)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtForChe)
        Me.GroupBox1.Controls.Add(Me.cmbBan)
        Me.GroupBox1.Controls.Add(Me.PicLogoBanco)
        Me.GroupBox1.Controls.Add(Me.lblFolio)
        Me.GroupBox1.Controls.Add(Me.txtDig)
        Me.GroupBox1.Controls.Add(Me.txtFol)
        Me.GroupBox1.Controls.Add(Me.txtCtaBan)
        Me.GroupBox1.Controls.Add(Me.txtSuc)
        Me.GroupBox1.Controls.Add(Me.txtNom)
        Me.GroupBox1.Controls.Add(Me.fraCom2)
        Me.GroupBox1.Controls.Add(Me.fraCom)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.fraCta2)
        Me.GroupBox1.Controls.Add(Me.fraCta)
        Me.GroupBox1.Controls.Add(Me.fraMon)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtBan)
        Me.GroupBox1.Controls.Add(Me.nudMaxMov)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 352)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Banco nacional o extranjero")
        '
        'cmbNalExt
        '
        Me.cmbNalExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNalExt.FormattingEnabled = True
        Me.cmbNalExt.Items.AddRange(New Object() {"Nacional", "Extranjero"})
        Me.cmbNalExt.Location = New System.Drawing.Point(128, 24)
        Me.cmbNalExt.Name = "cmbNalExt"
        Me.cmbNalExt.Size = New System.Drawing.Size(71, 21)
        Me.cmbNalExt.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.cmbNalExt, "Banco nacional o extranjero")
        '
        'lblCveSat
        '
        Me.lblCveSat.ForeColor = System.Drawing.Color.DimGray
        Me.lblCveSat.Location = New System.Drawing.Point(337, 24)
        Me.lblCveSat.Name = "lblCveSat"
        Me.lblCveSat.Size = New System.Drawing.Size(134, 20)
        Me.lblCveSat.TabIndex = 81
        Me.lblCveSat.Text = "BANCO SAT"
        Me.lblCveSat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCveSat, "Nombre del banco SAT")
        '
        'txtCveSat
        '
        Me.txtCveSat.ContextMenuStrip = Me.cmsConBanSat
        Me.txtCveSat.Location = New System.Drawing.Point(311, 24)
        Me.txtCveSat.MaxLength = 3
        Me.txtCveSat.Name = "txtCveSat"
        Me.txtCveSat.Size = New System.Drawing.Size(26, 20)
        Me.txtCveSat.TabIndex = 1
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
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(247, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 20)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "Clave Sat"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label10, "Clave de banco Sat")
        '
        'txtForChe
        '
        Me.txtForChe.Location = New System.Drawing.Point(248, 104)
        Me.txtForChe.MaxLength = 3
        Me.txtForChe.Name = "txtForChe"
        Me.txtForChe.Size = New System.Drawing.Size(24, 20)
        Me.txtForChe.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtForChe, "Formato de cheque")
        '
        'cmbBan
        '
        Me.cmbBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBan.Location = New System.Drawing.Point(320, 134)
        Me.cmbBan.Name = "cmbBan"
        Me.cmbBan.Size = New System.Drawing.Size(152, 21)
        Me.cmbBan.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbBan, "Logo del banco")
        '
        'PicLogoBanco
        '
        Me.PicLogoBanco.Image = CType(resources.GetObject("PicLogoBanco.Image"), System.Drawing.Image)
        Me.PicLogoBanco.Location = New System.Drawing.Point(320, 102)
        Me.PicLogoBanco.Name = "PicLogoBanco"
        Me.PicLogoBanco.Size = New System.Drawing.Size(152, 32)
        Me.PicLogoBanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoBanco.TabIndex = 69
        Me.PicLogoBanco.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicLogoBanco, "Logo del banco")
        '
        'lblFolio
        '
        Me.lblFolio.ForeColor = System.Drawing.Color.DimGray
        Me.lblFolio.Location = New System.Drawing.Point(184, 104)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(64, 20)
        Me.lblFolio.TabIndex = 68
        Me.lblFolio.Text = "00010"
        Me.lblFolio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblFolio, "Presentación del folio en la referencia de la póliza contable")
        '
        'txtDig
        '
        Me.txtDig.Location = New System.Drawing.Point(160, 104)
        Me.txtDig.MaxLength = 2
        Me.txtDig.Name = "txtDig"
        Me.txtDig.Size = New System.Drawing.Size(24, 20)
        Me.txtDig.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtDig, "Número de dígitos del Folio del cheque")
        '
        'txtFol
        '
        Me.txtFol.Location = New System.Drawing.Point(104, 104)
        Me.txtFol.MaxLength = 8
        Me.txtFol.Name = "txtFol"
        Me.txtFol.Size = New System.Drawing.Size(56, 20)
        Me.txtFol.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtFol, "Folio del cheque")
        '
        'txtCtaBan
        '
        Me.txtCtaBan.Location = New System.Drawing.Point(104, 84)
        Me.txtCtaBan.Name = "txtCtaBan"
        Me.txtCtaBan.Size = New System.Drawing.Size(168, 20)
        Me.txtCtaBan.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtCtaBan, "Cuenta Bancaria de la empresa")
        '
        'txtSuc
        '
        Me.txtSuc.Location = New System.Drawing.Point(104, 64)
        Me.txtSuc.Name = "txtSuc"
        Me.txtSuc.Size = New System.Drawing.Size(368, 20)
        Me.txtSuc.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtSuc, "Sucursal del banco")
        '
        'txtNom
        '
        Me.txtNom.Location = New System.Drawing.Point(104, 44)
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(368, 20)
        Me.txtNom.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtNom, "Nombre del banco")
        '
        'fraCom2
        '
        Me.fraCom2.Controls.Add(Me.lblSub3x)
        Me.fraCom2.Controls.Add(Me.lblSub2x)
        Me.fraCom2.Controls.Add(Me.lblSub1x)
        Me.fraCom2.Controls.Add(Me.lblMayorx)
        Me.fraCom2.Controls.Add(Me.Label13)
        Me.fraCom2.Location = New System.Drawing.Point(168, 264)
        Me.fraCom2.Name = "fraCom2"
        Me.fraCom2.Size = New System.Drawing.Size(304, 80)
        Me.fraCom2.TabIndex = 66
        Me.fraCom2.TabStop = False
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
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(288, 67)
        Me.Label13.TabIndex = 57
        '
        'fraCom
        '
        Me.fraCom.Controls.Add(Me.Label14)
        Me.fraCom.Controls.Add(Me.GroupBox9)
        Me.fraCom.Location = New System.Drawing.Point(8, 264)
        Me.fraCom.Name = "fraCom"
        Me.fraCom.Size = New System.Drawing.Size(160, 56)
        Me.fraCom.TabIndex = 2
        Me.fraCom.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 16)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "Complementaria Dólares"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtCc1x)
        Me.GroupBox9.Controls.Add(Me.txtcc4x)
        Me.GroupBox9.Controls.Add(Me.txtcc3x)
        Me.GroupBox9.Controls.Add(Me.txtcc2x)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(144, 32)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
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
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(464, 8)
        Me.GroupBox6.TabIndex = 64
        Me.GroupBox6.TabStop = False
        '
        'fraCta2
        '
        Me.fraCta2.Controls.Add(Me.lblSub3)
        Me.fraCta2.Controls.Add(Me.lblSub2)
        Me.fraCta2.Controls.Add(Me.lblSub1)
        Me.fraCta2.Controls.Add(Me.lblMayor)
        Me.fraCta2.Controls.Add(Me.Label9)
        Me.fraCta2.Location = New System.Drawing.Point(168, 184)
        Me.fraCta2.Name = "fraCta2"
        Me.fraCta2.Size = New System.Drawing.Size(304, 80)
        Me.fraCta2.TabIndex = 63
        Me.fraCta2.TabStop = False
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
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 67)
        Me.Label9.TabIndex = 57
        '
        'fraCta
        '
        Me.fraCta.Controls.Add(Me.Label8)
        Me.fraCta.Controls.Add(Me.GroupBox4)
        Me.fraCta.Location = New System.Drawing.Point(8, 184)
        Me.fraCta.Name = "fraCta"
        Me.fraCta.Size = New System.Drawing.Size(160, 56)
        Me.fraCta.TabIndex = 1
        Me.fraCta.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Cuenta Contable"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCc1)
        Me.GroupBox4.Controls.Add(Me.txtCc4)
        Me.GroupBox4.Controls.Add(Me.txtCc3)
        Me.GroupBox4.Controls.Add(Me.txtCc2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(144, 32)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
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
        Me.cmnCtaContab.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCatCta})
        '
        'mniConCatCta
        '
        Me.mniConCatCta.Index = 0
        Me.mniConCatCta.Text = "&Consultar catálogo de cuentas"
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
        'fraMon
        '
        Me.fraMon.Controls.Add(Me.rad2)
        Me.fraMon.Controls.Add(Me.rad1)
        Me.fraMon.Location = New System.Drawing.Point(104, 126)
        Me.fraMon.Name = "fraMon"
        Me.fraMon.Size = New System.Drawing.Size(136, 32)
        Me.fraMon.TabIndex = 3
        Me.fraMon.TabStop = False
        '
        'rad2
        '
        Me.rad2.Location = New System.Drawing.Point(64, 8)
        Me.rad2.Name = "rad2"
        Me.rad2.Size = New System.Drawing.Size(64, 16)
        Me.rad2.TabIndex = 1
        Me.rad2.Text = "Dólares"
        Me.ToolTip1.SetToolTip(Me.rad2, "Moneda dólares")
        '
        'rad1
        '
        Me.rad1.Checked = True
        Me.rad1.Location = New System.Drawing.Point(8, 8)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(56, 16)
        Me.rad1.TabIndex = 0
        Me.rad1.TabStop = True
        Me.rad1.Text = "Pesos"
        Me.ToolTip1.SetToolTip(Me.rad1, "Moneda pesos")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 20)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Moneda"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Folio del cheque"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Cuenta Bancaria"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Sucursal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 20)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Banco"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Nombre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBan
        '
        Me.txtBan.ContextMenu = Me.cmnCatCen
        Me.txtBan.Location = New System.Drawing.Point(104, 24)
        Me.txtBan.MaxLength = 2
        Me.txtBan.Name = "txtBan"
        Me.txtBan.Size = New System.Drawing.Size(24, 20)
        Me.txtBan.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtBan, "Clic derecho para consultar bancos")
        '
        'nudMaxMov
        '
        Me.nudMaxMov.Location = New System.Drawing.Point(248, 134)
        Me.nudMaxMov.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudMaxMov.Name = "nudMaxMov"
        Me.nudMaxMov.ReadOnly = True
        Me.nudMaxMov.Size = New System.Drawing.Size(40, 20)
        Me.nudMaxMov.TabIndex = 7
        Me.nudMaxMov.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nudMaxMov, "Máximo de movimientos por póliza.")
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
        Me.imlToolBar.Images.SetKeyName(15, "")
        '
        'cmsConBancos
        '
        Me.cmsConBancos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConBancos})
        Me.cmsConBancos.Name = "cmsConBanSat"
        Me.cmsConBancos.Size = New System.Drawing.Size(167, 26)
        '
        'mnuConBancos
        '
        Me.mnuConBancos.Name = "mnuConBancos"
        Me.mnuConBancos.Size = New System.Drawing.Size(166, 22)
        Me.mnuConBancos.Text = "&Consultar Bancos"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 423)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 148
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.ConsultaToolStripButton, Me.ToolStripSeparator3, Me.CtaCntToolStripButton, Me.ComDlsToolStripButton, Me.LogoToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(502, 44)
        Me.ToolStrip1.TabIndex = 149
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
        'ComDlsToolStripButton
        '
        Me.ComDlsToolStripButton.Image = CType(resources.GetObject("ComDlsToolStripButton.Image"), System.Drawing.Image)
        Me.ComDlsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ComDlsToolStripButton.Name = "ComDlsToolStripButton"
        Me.ComDlsToolStripButton.Size = New System.Drawing.Size(56, 41)
        Me.ComDlsToolStripButton.Text = "Com &Dls"
        Me.ComDlsToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ComDlsToolStripButton.ToolTipText = "Borrar cuenta complementaria dólares"
        '
        'LogoToolStripButton
        '
        Me.LogoToolStripButton.Image = CType(resources.GetObject("LogoToolStripButton.Image"), System.Drawing.Image)
        Me.LogoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LogoToolStripButton.Name = "LogoToolStripButton"
        Me.LogoToolStripButton.Size = New System.Drawing.Size(38, 41)
        Me.LogoToolStripButton.Text = "&Logo"
        Me.LogoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.LogoToolStripButton.ToolTipText = "Borrar Logo"
        '
        'ConsultaToolStripButton
        '
        Me.ConsultaToolStripButton.Image = CType(resources.GetObject("ConsultaToolStripButton.Image"), System.Drawing.Image)
        Me.ConsultaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConsultaToolStripButton.Name = "ConsultaToolStripButton"
        Me.ConsultaToolStripButton.Size = New System.Drawing.Size(49, 41)
        Me.ConsultaToolStripButton.Text = "&Bancos"
        Me.ConsultaToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ConsultaToolStripButton.ToolTipText = "Consultar bancos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'frmCxc_AltaBancos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(502, 457)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_AltaBancos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas Por Cobrar - Alta de Bancos"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsConBanSat.ResumeLayout(False)
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCom2.ResumeLayout(False)
        Me.fraCom2.PerformLayout()
        Me.fraCom.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.fraCta2.ResumeLayout(False)
        Me.fraCta2.PerformLayout()
        Me.fraCta.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.fraMon.ResumeLayout(False)
        CType(Me.nudMaxMov, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsConBancos.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
