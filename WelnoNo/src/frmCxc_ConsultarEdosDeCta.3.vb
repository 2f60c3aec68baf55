Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarEdosDeCta))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.cmnuConCli = New System.Windows.Forms.ContextMenu
        Me.mniConCli = New System.Windows.Forms.MenuItem
        Me.lblSal = New System.Windows.Forms.Label
        Me.lblAbo = New System.Windows.Forms.Label
        Me.lblCar = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbSigno = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtImp = New System.Windows.Forms.TextBox
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.lblLoc = New System.Windows.Forms.Label
        Me.lblDocs = New System.Windows.Forms.Label
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmnuConGpo = New System.Windows.Forms.ContextMenu
        Me.cmnuGpo = New System.Windows.Forms.MenuItem
        Me.txtSel = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblSalCdx = New System.Windows.Forms.Label
        Me.lblAboCdx = New System.Windows.Forms.Label
        Me.lblCarCdx = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblMovs = New System.Windows.Forms.Label
        Me.lblIniCdx = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblVenCdx = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblIni = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblVen = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblNomLoc = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtLoc = New System.Windows.Forms.TextBox
        Me.cmnuLoc = New System.Windows.Forms.ContextMenu
        Me.mnuConLoc = New System.Windows.Forms.MenuItem
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblMov = New System.Windows.Forms.Label
        Me.lblDoc = New System.Windows.Forms.Label
        Me.lblCliTot = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblSalTot = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblPorcTot = New System.Windows.Forms.Label
        Me.chkVen = New System.Windows.Forms.CheckBox
        Me.chkEma = New System.Windows.Forms.CheckBox
        Me.chkPdf = New System.Windows.Forms.CheckBox
        Me.chkImpTodo = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCli = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.fraDiasRot = New System.Windows.Forms.GroupBox
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmnuSel = New System.Windows.Forms.ContextMenu
        Me.mnuConSel = New System.Windows.Forms.MenuItem
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.fraLiq = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Bw1 = New System.ComponentModel.BackgroundWorker
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CalcularToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Docum = New DataGridTextBoxColumnNoActiveCell
        Me.Num = New DataGridTextBoxColumnNoActiveCell
        Me.FecDoc = New DataGridTextBoxColumnNoActiveCell
        Me.FecVen = New DataGridTextBoxColumnNoActiveCell
        Me.Tipo = New DataGridTextBoxColumnNoActiveCell
        Me.Descrip = New DataGridTextBoxColumnNoActiveCell
        Me.Debe = New DataGridTextBoxColumnNoActiveCell
        Me.Haber = New DataGridTextBoxColumnNoActiveCell
        Me.Cli = New DataGridTextBoxColumnNoActiveCell
        Me.Nom = New DataGridTextBoxColumnNoActiveCell
        Me.Ini = New DataGridTextBoxColumnNoActiveCell
        Me.Car = New DataGridTextBoxColumnNoActiveCell
        Me.Abo = New DataGridTextBoxColumnNoActiveCell
        Me.Sal = New DataGridTextBoxColumnNoActiveCell
        Me.Venc = New DataGridTextBoxColumnNoActiveCell
        Me.Porc = New DataGridTextBoxColumnNoActiveCell
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.fraDiasRot.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.fraLiq.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(176, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción ")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre del cliente"
        Me.ToolTip1.SetToolTip(Me.Label2, "Búsqueda por nombre del cliente")
        '
        'txtCli
        '
        Me.txtCli.ContextMenu = Me.cmnuConCli
        Me.txtCli.Location = New System.Drawing.Point(4, 24)
        Me.txtCli.MaxLength = 5
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(48, 20)
        Me.txtCli.TabIndex = 0
        Me.txtCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCli, "Clic derecho para consultar clientes")
        '
        'cmnuConCli
        '
        Me.cmnuConCli.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCli})
        '
        'mniConCli
        '
        Me.mniConCli.Index = 0
        Me.mniConCli.Text = "&Consultar clientes"
        '
        'lblSal
        '
        Me.lblSal.ForeColor = System.Drawing.Color.DimGray
        Me.lblSal.Location = New System.Drawing.Point(357, 27)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(104, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "1.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo actual")
        '
        'lblAbo
        '
        Me.lblAbo.ForeColor = System.Drawing.Color.DimGray
        Me.lblAbo.Location = New System.Drawing.Point(253, 27)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(104, 20)
        Me.lblAbo.TabIndex = 110
        Me.lblAbo.Text = "1.00"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total de abonos")
        '
        'lblCar
        '
        Me.lblCar.ForeColor = System.Drawing.Color.DimGray
        Me.lblCar.Location = New System.Drawing.Point(149, 27)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(104, 20)
        Me.lblCar.TabIndex = 109
        Me.lblCar.Text = "1.00"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total de cargos")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(357, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo Final"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo Final")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(253, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Abonos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de abonos")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(149, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 16)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Cargos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "Total de cargos")
        '
        'cmbSigno
        '
        Me.cmbSigno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSigno.ItemHeight = 13
        Me.cmbSigno.Items.AddRange(New Object() {"", ">", "<", "=", ">=", "<="})
        Me.cmbSigno.Location = New System.Drawing.Point(8, 24)
        Me.cmbSigno.Name = "cmbSigno"
        Me.cmbSigno.Size = New System.Drawing.Size(40, 21)
        Me.cmbSigno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbSigno, "Signo de comparación")
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120, 16)
        Me.Label33.TabIndex = 150
        Me.Label33.Text = "Filtrar por Saldo"
        Me.ToolTip1.SetToolTip(Me.Label33, "Filtrar por saldo")
        '
        'txtImp
        '
        Me.txtImp.Location = New System.Drawing.Point(48, 24)
        Me.txtImp.MaxLength = 12
        Me.txtImp.Name = "txtImp"
        Me.txtImp.Size = New System.Drawing.Size(80, 20)
        Me.txtImp.TabIndex = 0
        Me.txtImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImp, "Importe a filtrar")
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(8, 24)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaIni.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.dtpFechaIni, "Fecha inicial")
        Me.dtpFechaIni.Value = New Date(2000, 1, 1, 10, 39, 0, 0)
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(96, 24)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaFin.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.dtpFechaFin, "Fecha final")
        Me.dtpFechaFin.Value = New Date(2099, 12, 31, 17, 8, 0, 0)
        '
        'lblLoc
        '
        Me.lblLoc.Location = New System.Drawing.Point(5, 11)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(40, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Cli"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de clientes")
        '
        'lblDocs
        '
        Me.lblDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocs.ForeColor = System.Drawing.Color.DimGray
        Me.lblDocs.Location = New System.Drawing.Point(5, 27)
        Me.lblDocs.Name = "lblDocs"
        Me.lblDocs.Size = New System.Drawing.Size(40, 20)
        Me.lblDocs.TabIndex = 113
        Me.lblDocs.Text = "1"
        Me.lblDocs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDocs, "Numero de clientes")
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 652)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(959, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'txtGpo
        '
        Me.txtGpo.ContextMenu = Me.cmnuConGpo
        Me.txtGpo.Location = New System.Drawing.Point(8, 24)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(32, 20)
        Me.txtGpo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Clic derecho para consultar grupos")
        '
        'cmnuConGpo
        '
        Me.cmnuConGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuGpo})
        '
        'cmnuGpo
        '
        Me.cmnuGpo.Index = 0
        Me.cmnuGpo.Text = "&Consultar grupos"
        '
        'txtSel
        '
        Me.txtSel.ContextMenu = Me.cmnuSel
        Me.txtSel.Location = New System.Drawing.Point(40, 24)
        Me.txtSel.MaxLength = 3
        Me.txtSel.Name = "txtSel"
        Me.txtSel.Size = New System.Drawing.Size(32, 20)
        Me.txtSel.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSel, "Clic derecho para consultar selecciones")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Gpo"
        Me.ToolTip1.SetToolTip(Me.Label3, "Grupo")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(40, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Sel"
        Me.ToolTip1.SetToolTip(Me.Label5, "Selección")
        '
        'lblSalCdx
        '
        Me.lblSalCdx.ForeColor = System.Drawing.Color.DimGray
        Me.lblSalCdx.Location = New System.Drawing.Point(358, 24)
        Me.lblSalCdx.Name = "lblSalCdx"
        Me.lblSalCdx.Size = New System.Drawing.Size(104, 20)
        Me.lblSalCdx.TabIndex = 111
        Me.lblSalCdx.Text = "1.00"
        Me.lblSalCdx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSalCdx, "Saldo Final del cliente")
        '
        'lblAboCdx
        '
        Me.lblAboCdx.ForeColor = System.Drawing.Color.DimGray
        Me.lblAboCdx.Location = New System.Drawing.Point(254, 24)
        Me.lblAboCdx.Name = "lblAboCdx"
        Me.lblAboCdx.Size = New System.Drawing.Size(104, 20)
        Me.lblAboCdx.TabIndex = 110
        Me.lblAboCdx.Text = "1.00"
        Me.lblAboCdx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAboCdx, "Total de abonos del cliente")
        '
        'lblCarCdx
        '
        Me.lblCarCdx.ForeColor = System.Drawing.Color.DimGray
        Me.lblCarCdx.Location = New System.Drawing.Point(150, 24)
        Me.lblCarCdx.Name = "lblCarCdx"
        Me.lblCarCdx.Size = New System.Drawing.Size(104, 20)
        Me.lblCarCdx.TabIndex = 109
        Me.lblCarCdx.Text = "1.00"
        Me.lblCarCdx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCarCdx, "Total de cargos del cliente")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(358, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "Saldo Final"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label9, "Saldo actual del cliente")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(254, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "Abonos"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label10, "Total de abonos del cliente")
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(150, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 16)
        Me.Label15.TabIndex = 104
        Me.Label15.Text = "Cargos"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label15, "Total de cargos del cliente")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 112
        Me.Label6.Text = "Mov"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label6, "Numero de movimientos")
        '
        'lblMovs
        '
        Me.lblMovs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMovs.ForeColor = System.Drawing.Color.DimGray
        Me.lblMovs.Location = New System.Drawing.Point(6, 24)
        Me.lblMovs.Name = "lblMovs"
        Me.lblMovs.Size = New System.Drawing.Size(40, 20)
        Me.lblMovs.TabIndex = 113
        Me.lblMovs.Text = "1"
        Me.lblMovs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblMovs, "Numero de movimientos")
        '
        'lblIniCdx
        '
        Me.lblIniCdx.ForeColor = System.Drawing.Color.DimGray
        Me.lblIniCdx.Location = New System.Drawing.Point(46, 24)
        Me.lblIniCdx.Name = "lblIniCdx"
        Me.lblIniCdx.Size = New System.Drawing.Size(104, 20)
        Me.lblIniCdx.TabIndex = 113
        Me.lblIniCdx.Text = "1.00"
        Me.lblIniCdx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIniCdx, "Saldo Inicial")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(46, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 112
        Me.Label8.Text = "Saldo Inicial"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label8, "Saldo Inicial")
        '
        'lblVenCdx
        '
        Me.lblVenCdx.ForeColor = System.Drawing.Color.Red
        Me.lblVenCdx.Location = New System.Drawing.Point(462, 24)
        Me.lblVenCdx.Name = "lblVenCdx"
        Me.lblVenCdx.Size = New System.Drawing.Size(104, 20)
        Me.lblVenCdx.TabIndex = 115
        Me.lblVenCdx.Text = "1.00"
        Me.lblVenCdx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblVenCdx, "Saldo Vencido")
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(462, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 16)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "Saldo Vencido"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label17, "Saldo Vencido")
        '
        'lblIni
        '
        Me.lblIni.ForeColor = System.Drawing.Color.DimGray
        Me.lblIni.Location = New System.Drawing.Point(45, 27)
        Me.lblIni.Name = "lblIni"
        Me.lblIni.Size = New System.Drawing.Size(104, 20)
        Me.lblIni.TabIndex = 113
        Me.lblIni.Text = "1.00"
        Me.lblIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIni, "Saldo Inicial")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(45, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 16)
        Me.Label16.TabIndex = 112
        Me.Label16.Text = "Saldo Inicial"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label16, "Saldo Inicial")
        '
        'lblVen
        '
        Me.lblVen.ForeColor = System.Drawing.Color.Red
        Me.lblVen.Location = New System.Drawing.Point(461, 27)
        Me.lblVen.Name = "lblVen"
        Me.lblVen.Size = New System.Drawing.Size(104, 20)
        Me.lblVen.TabIndex = 115
        Me.lblVen.Text = "1.00"
        Me.lblVen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblVen, "Saldo Vencido")
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(461, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 16)
        Me.Label18.TabIndex = 114
        Me.Label18.Text = "Saldo Vencido"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label18, "Saldo Vencido")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(32, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 16)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "Localización"
        Me.ToolTip1.SetToolTip(Me.Label7, "Localización")
        '
        'lblNomLoc
        '
        Me.lblNomLoc.Location = New System.Drawing.Point(32, 24)
        Me.lblNomLoc.Name = "lblNomLoc"
        Me.lblNomLoc.Size = New System.Drawing.Size(152, 20)
        Me.lblNomLoc.TabIndex = 148
        Me.lblNomLoc.Text = "LOCA"
        Me.lblNomLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomLoc, "Localización")
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 16)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "L"
        Me.ToolTip1.SetToolTip(Me.Label19, "Localización")
        '
        'txtLoc
        '
        Me.txtLoc.ContextMenu = Me.cmnuLoc
        Me.txtLoc.Location = New System.Drawing.Point(8, 24)
        Me.txtLoc.MaxLength = 3
        Me.txtLoc.Name = "txtLoc"
        Me.txtLoc.Size = New System.Drawing.Size(24, 20)
        Me.txtLoc.TabIndex = 147
        Me.ToolTip1.SetToolTip(Me.txtLoc, "Clic derecho para consultar grupos")
        '
        'cmnuLoc
        '
        Me.cmnuLoc.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConLoc})
        '
        'mnuConLoc
        '
        Me.mnuConLoc.Index = 0
        Me.mnuConLoc.Text = "&Consultar grupos"
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Red
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(15, 268)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(49, 31)
        Me.btnCancelar.TabIndex = 158
        Me.ToolTip1.SetToolTip(Me.btnCancelar, "Cancelar proceso")
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label20)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.lblMov)
        Me.GroupBox12.Controls.Add(Me.lblDoc)
        Me.GroupBox12.Controls.Add(Me.lblCliTot)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me.lblSalTot)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Location = New System.Drawing.Point(121, 598)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(220, 48)
        Me.GroupBox12.TabIndex = 159
        Me.GroupBox12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox12, "Información de la Base de Datos de Cuentas por Cobrar")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(174, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 16)
        Me.Label20.TabIndex = 157
        Me.Label20.Text = "Movs"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label20, "Número de Movimientos")
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(133, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 16)
        Me.Label21.TabIndex = 114
        Me.Label21.Text = "Docs"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label21, "Número de Documentos")
        '
        'lblMov
        '
        Me.lblMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMov.ForeColor = System.Drawing.Color.DimGray
        Me.lblMov.Location = New System.Drawing.Point(174, 24)
        Me.lblMov.Name = "lblMov"
        Me.lblMov.Size = New System.Drawing.Size(41, 20)
        Me.lblMov.TabIndex = 156
        Me.lblMov.Text = "999999"
        Me.lblMov.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblMov, "Número de Movimientos")
        '
        'lblDoc
        '
        Me.lblDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoc.ForeColor = System.Drawing.Color.DimGray
        Me.lblDoc.Location = New System.Drawing.Point(133, 24)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(41, 20)
        Me.lblDoc.TabIndex = 155
        Me.lblDoc.Text = "999999"
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDoc, "Número de Documentos")
        '
        'lblCliTot
        '
        Me.lblCliTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliTot.ForeColor = System.Drawing.Color.DimGray
        Me.lblCliTot.Location = New System.Drawing.Point(8, 24)
        Me.lblCliTot.Name = "lblCliTot"
        Me.lblCliTot.Size = New System.Drawing.Size(41, 20)
        Me.lblCliTot.TabIndex = 113
        Me.lblCliTot.Text = "99999"
        Me.lblCliTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCliTot, "Número de clientes")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 16)
        Me.Label22.TabIndex = 112
        Me.Label22.Text = "Cli "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label22, "Número de clientes")
        '
        'lblSalTot
        '
        Me.lblSalTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalTot.ForeColor = System.Drawing.Color.DimGray
        Me.lblSalTot.Location = New System.Drawing.Point(49, 24)
        Me.lblSalTot.Name = "lblSalTot"
        Me.lblSalTot.Size = New System.Drawing.Size(84, 20)
        Me.lblSalTot.TabIndex = 111
        Me.lblSalTot.Text = "99,999,999.99"
        Me.lblSalTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSalTot, "Saldo Total")
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(49, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 16)
        Me.Label23.TabIndex = 108
        Me.Label23.Text = "Saldo Total"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label23, "Saldo Total")
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(565, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 16)
        Me.Label24.TabIndex = 122
        Me.Label24.Text = "%"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label24, "Porcentaje que representa el saldo del total")
        '
        'lblPorcTot
        '
        Me.lblPorcTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcTot.Location = New System.Drawing.Point(565, 27)
        Me.lblPorcTot.Name = "lblPorcTot"
        Me.lblPorcTot.Size = New System.Drawing.Size(41, 20)
        Me.lblPorcTot.TabIndex = 123
        Me.lblPorcTot.Text = "1"
        Me.lblPorcTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPorcTot, "Porcentaje que representa el saldo del total")
        '
        'chkVen
        '
        Me.chkVen.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkVen.Location = New System.Drawing.Point(24, 8)
        Me.chkVen.Name = "chkVen"
        Me.chkVen.Size = New System.Drawing.Size(16, 34)
        Me.chkVen.TabIndex = 70
        Me.chkVen.Text = "V"
        Me.ToolTip1.SetToolTip(Me.chkVen, "Sólo documentos vencidos")
        '
        'chkEma
        '
        Me.chkEma.Location = New System.Drawing.Point(24, 26)
        Me.chkEma.Name = "chkEma"
        Me.chkEma.Size = New System.Drawing.Size(16, 16)
        Me.chkEma.TabIndex = 133
        Me.ToolTip1.SetToolTip(Me.chkEma, "Enviar por correo al imprimir")
        '
        'chkPdf
        '
        Me.chkPdf.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkPdf.Image = CType(resources.GetObject("chkPdf.Image"), System.Drawing.Image)
        Me.chkPdf.Location = New System.Drawing.Point(5, 26)
        Me.chkPdf.Name = "chkPdf"
        Me.chkPdf.Size = New System.Drawing.Size(16, 16)
        Me.chkPdf.TabIndex = 134
        Me.ToolTip1.SetToolTip(Me.chkPdf, "No imprimir.  Sólo crear el documento pdf")
        '
        'chkImpTodo
        '
        Me.chkImpTodo.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkImpTodo.Location = New System.Drawing.Point(8, 8)
        Me.chkImpTodo.Name = "chkImpTodo"
        Me.chkImpTodo.Size = New System.Drawing.Size(16, 34)
        Me.chkImpTodo.TabIndex = 70
        Me.chkImpTodo.Text = "T"
        Me.ToolTip1.SetToolTip(Me.chkImpTodo, "Imprimir todos los estados de cuenta")
        '
        'Label26
        '
        Me.Label26.Image = CType(resources.GetObject("Label26.Image"), System.Drawing.Image)
        Me.Label26.Location = New System.Drawing.Point(21, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 16)
        Me.Label26.TabIndex = 71
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label26, "Enviar por correo al imprimir")
        '
        'Label27
        '
        Me.Label27.Image = CType(resources.GetObject("Label27.Image"), System.Drawing.Image)
        Me.Label27.Location = New System.Drawing.Point(2, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 16)
        Me.Label27.TabIndex = 135
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label27, "No imprimir.  Sólo crear el documento pdf")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(736, 208)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdCli
        '
        Me.grdCli.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionText = "CLIENTES"
        Me.grdCli.CaptionVisible = False
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(8, 8)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(720, 192)
        Me.grdCli.TabIndex = 57
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cli, Me.Nom, Me.Ini, Me.Car, Me.Abo, Me.Sal, Me.Venc, Me.Porc})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabCli"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(4, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCli)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(142, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(58, 48)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblPorcTot)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.lblLoc)
        Me.GroupBox4.Controls.Add(Me.lblDocs)
        Me.GroupBox4.Controls.Add(Me.lblVen)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.lblIni)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.lblSal)
        Me.GroupBox4.Controls.Add(Me.lblAbo)
        Me.GroupBox4.Controls.Add(Me.lblCar)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(127, 255)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(616, 56)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        '
        'fraDiasRot
        '
        Me.fraDiasRot.Controls.Add(Me.txtImp)
        Me.fraDiasRot.Controls.Add(Me.cmbSigno)
        Me.fraDiasRot.Controls.Add(Me.Label33)
        Me.fraDiasRot.Location = New System.Drawing.Point(8, 8)
        Me.fraDiasRot.Name = "fraDiasRot"
        Me.fraDiasRot.Size = New System.Drawing.Size(133, 48)
        Me.fraDiasRot.TabIndex = 2
        Me.fraDiasRot.TabStop = False
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Location = New System.Drawing.Point(8, 104)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(192, 48)
        Me.fraFec.TabIndex = 3
        Me.fraFec.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "De fecha"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "A fecha"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtGpo)
        Me.GroupBox5.Controls.Add(Me.txtSel)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(88, 48)
        Me.GroupBox5.TabIndex = 72
        Me.GroupBox5.TabStop = False
        '
        'cmnuSel
        '
        Me.cmnuSel.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConSel})
        '
        'mnuConSel
        '
        Me.mnuConSel.Index = 0
        Me.mnuConSel.Text = "&Consultar selecciones"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.fraLiq)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.GroupBox11)
        Me.GroupBox6.Controls.Add(Me.GroupBox5)
        Me.GroupBox6.Controls.Add(Me.GroupBox3)
        Me.GroupBox6.Controls.Add(Me.fraDiasRot)
        Me.GroupBox6.Controls.Add(Me.fraFec)
        Me.GroupBox6.Controls.Add(Me.GroupBox2)
        Me.GroupBox6.Location = New System.Drawing.Point(743, 47)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(208, 264)
        Me.GroupBox6.TabIndex = 73
        Me.GroupBox6.TabStop = False
        '
        'fraLiq
        '
        Me.fraLiq.Controls.Add(Me.chkImpTodo)
        Me.fraLiq.Controls.Add(Me.chkVen)
        Me.fraLiq.Location = New System.Drawing.Point(102, 56)
        Me.fraLiq.Name = "fraLiq"
        Me.fraLiq.Size = New System.Drawing.Size(45, 48)
        Me.fraLiq.TabIndex = 152
        Me.fraLiq.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.chkPdf)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.chkEma)
        Me.GroupBox7.Location = New System.Drawing.Point(151, 56)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(49, 48)
        Me.GroupBox7.TabIndex = 151
        Me.GroupBox7.TabStop = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label7)
        Me.GroupBox11.Controls.Add(Me.lblNomLoc)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.txtLoc)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox11.TabIndex = 149
        Me.GroupBox11.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.grdCdx)
        Me.GroupBox8.Location = New System.Drawing.Point(7, 311)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(944, 283)
        Me.GroupBox8.TabIndex = 74
        Me.GroupBox8.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionText = "MOVIMIENTOS"
        Me.grdCdx.CaptionVisible = False
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(8, 8)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(928, 268)
        Me.grdCdx.TabIndex = 0
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle2.DataGrid = Me.grdCdx
        Me.DataGridTableStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Docum, Me.Num, Me.FecDoc, Me.FecVen, Me.Tipo, Me.Descrip, Me.Debe, Me.Haber})
        Me.DataGridTableStyle2.HeaderBackColor = System.Drawing.Color.Green
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle2.MappingName = "tabCdx"
        Me.DataGridTableStyle2.ReadOnly = True
        Me.DataGridTableStyle2.RowHeadersVisible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.lblMovs)
        Me.GroupBox9.Controls.Add(Me.lblVenCdx)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.lblIniCdx)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.lblSalCdx)
        Me.GroupBox9.Controls.Add(Me.lblAboCdx)
        Me.GroupBox9.Controls.Add(Me.lblCarCdx)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Location = New System.Drawing.Point(376, 598)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(576, 48)
        Me.GroupBox9.TabIndex = 75
        Me.GroupBox9.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2, Me.CalcularToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(959, 44)
        Me.ToolStrip1.TabIndex = 217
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
        'ImprimirToolStripButton
        '
        Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"), System.Drawing.Image)
        Me.ImprimirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
        Me.ImprimirToolStripButton.Size = New System.Drawing.Size(57, 41)
        Me.ImprimirToolStripButton.Text = "&Imprimir"
        Me.ImprimirToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InsertarToolStripButton
        '
        Me.InsertarToolStripButton.Image = CType(resources.GetObject("InsertarToolStripButton.Image"), System.Drawing.Image)
        Me.InsertarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InsertarToolStripButton.Name = "InsertarToolStripButton"
        Me.InsertarToolStripButton.Size = New System.Drawing.Size(50, 41)
        Me.InsertarToolStripButton.Text = "&Insertar"
        Me.InsertarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'CalcularToolStripButton1
        '
        Me.CalcularToolStripButton1.Image = CType(resources.GetObject("CalcularToolStripButton1.Image"), System.Drawing.Image)
        Me.CalcularToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CalcularToolStripButton1.Name = "CalcularToolStripButton1"
        Me.CalcularToolStripButton1.Size = New System.Drawing.Size(54, 41)
        Me.CalcularToolStripButton1.Text = "&Calcular"
        Me.CalcularToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CalcularToolStripButton1.ToolTipText = "Calcular saldos"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(15, 622)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 218
        Me.PicLogo.TabStop = False
        '
        'Docum
        '
        Me.Docum.Format = ""
        Me.Docum.FormatInfo = Nothing
        Me.Docum.HeaderText = " Documento"
        Me.Docum.MappingName = "aDoc"
        Me.Docum.NullText = ""
        Me.Docum.ReadOnly = True
        Me.Docum.Width = 70
        '
        'Num
        '
        Me.Num.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Num.Format = ""
        Me.Num.FormatInfo = Nothing
        Me.Num.HeaderText = "Num"
        Me.Num.MappingName = "aNum"
        Me.Num.NullText = ""
        Me.Num.ReadOnly = True
        Me.Num.Width = 35
        '
        'FecDoc
        '
        Me.FecDoc.Format = ""
        Me.FecDoc.FormatInfo = Nothing
        Me.FecDoc.HeaderText = " Fecha"
        Me.FecDoc.MappingName = "aFec"
        Me.FecDoc.NullText = ""
        Me.FecDoc.ReadOnly = True
        Me.FecDoc.Width = 70
        '
        'FecVen
        '
        Me.FecVen.Format = ""
        Me.FecVen.FormatInfo = Nothing
        Me.FecVen.HeaderText = "  Vence"
        Me.FecVen.MappingName = "aVen"
        Me.FecVen.NullText = ""
        Me.FecVen.ReadOnly = True
        Me.FecVen.Width = 70
        '
        'Tipo
        '
        Me.Tipo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tipo.Format = ""
        Me.Tipo.FormatInfo = Nothing
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.MappingName = "aTip"
        Me.Tipo.NullText = ""
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 30
        '
        'Descrip
        '
        Me.Descrip.Format = ""
        Me.Descrip.FormatInfo = Nothing
        Me.Descrip.HeaderText = "  Descripción del movimiento"
        Me.Descrip.MappingName = "aDes"
        Me.Descrip.NullText = ""
        Me.Descrip.ReadOnly = True
        Me.Descrip.Width = 426
        '
        'Debe
        '
        Me.Debe.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Debe.Format = "#,##0.00"
        Me.Debe.FormatInfo = Nothing
        Me.Debe.HeaderText = "Cargo  ."
        Me.Debe.MappingName = "aDeb"
        Me.Debe.NullText = ""
        Me.Debe.ReadOnly = True
        Me.Debe.Width = 105
        '
        'Haber
        '
        Me.Haber.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Haber.Format = "#,##0.00"
        Me.Haber.FormatInfo = Nothing
        Me.Haber.HeaderText = "Abono  ."
        Me.Haber.MappingName = "aHab"
        Me.Haber.NullText = ""
        Me.Haber.ReadOnly = True
        Me.Haber.Width = 105
        '
        'Cli
        '
        Me.Cli.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cli.Format = ""
        Me.Cli.FormatInfo = Nothing
        Me.Cli.HeaderText = "Cliente"
        Me.Cli.MappingName = "aCli"
        Me.Cli.NullText = ""
        Me.Cli.ReadOnly = True
        Me.Cli.Width = 45
        '
        'Nom
        '
        Me.Nom.Format = ""
        Me.Nom.FormatInfo = Nothing
        Me.Nom.HeaderText = "  Nombre del cliente"
        Me.Nom.MappingName = "aNom"
        Me.Nom.NullText = ""
        Me.Nom.ReadOnly = True
        Me.Nom.Width = 280
        '
        'Ini
        '
        Me.Ini.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ini.Format = "#,##0.00"
        Me.Ini.FormatInfo = Nothing
        Me.Ini.HeaderText = "Saldo Inicial  ."
        Me.Ini.MappingName = "aIni"
        Me.Ini.NullText = ""
        Me.Ini.ReadOnly = True
        Me.Ini.Width = 95
        '
        'Car
        '
        Me.Car.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Car.Format = "#,##0.00"
        Me.Car.FormatInfo = Nothing
        Me.Car.HeaderText = "Cargos  ."
        Me.Car.MappingName = "aCar"
        Me.Car.NullText = ""
        Me.Car.ReadOnly = True
        Me.Car.Width = 95
        '
        'Abo
        '
        Me.Abo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Abo.Format = "#,##0.00"
        Me.Abo.FormatInfo = Nothing
        Me.Abo.HeaderText = "Abonos  ."
        Me.Abo.MappingName = "aAbo"
        Me.Abo.NullText = ""
        Me.Abo.ReadOnly = True
        Me.Abo.Width = 95
        '
        'Sal
        '
        Me.Sal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sal.Format = "#,##0.00"
        Me.Sal.FormatInfo = Nothing
        Me.Sal.HeaderText = "Saldo  ."
        Me.Sal.MappingName = "aSal"
        Me.Sal.NullText = ""
        Me.Sal.ReadOnly = True
        Me.Sal.Width = 95
        '
        'Venc
        '
        Me.Venc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Venc.Format = "#,##0.00"
        Me.Venc.FormatInfo = Nothing
        Me.Venc.HeaderText = "Saldo Vencido  ."
        Me.Venc.MappingName = "aVen"
        Me.Venc.NullText = ""
        Me.Venc.ReadOnly = True
        Me.Venc.Width = 95
        '
        'Porc
        '
        Me.Porc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Porc.Format = "##0.0"
        Me.Porc.FormatInfo = Nothing
        Me.Porc.HeaderText = "%  ."
        Me.Porc.MappingName = "aPor"
        Me.Porc.NullText = ""
        Me.Porc.Width = 50
        '
        'frmCxc_ConsultarEdosDeCta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(959, 668)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarEdosDeCta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Estados de Cuenta"
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.fraDiasRot.ResumeLayout(False)
        Me.fraDiasRot.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.fraLiq.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
