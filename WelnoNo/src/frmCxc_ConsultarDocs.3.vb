Imports System.Data.SqlClient
Imports Crystal_Vista_Preliminar
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Imaging
Imports System.Math

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarDocs))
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.radNum = New System.Windows.Forms.RadioButton
        Me.radNom = New System.Windows.Forms.RadioButton
        Me.chkVen = New System.Windows.Forms.CheckBox
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmnuGpo = New System.Windows.Forms.ContextMenu
        Me.mnuConGpo = New System.Windows.Forms.MenuItem
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblGpo = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblMov = New System.Windows.Forms.Label
        Me.lblDoc = New System.Windows.Forms.Label
        Me.lblTotCli = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblSalTot = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCorp = New System.Windows.Forms.TextBox
        Me.cmnuGpoCorp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarGruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.chkDes = New System.Windows.Forms.CheckBox
        Me.txtDocX = New System.Windows.Forms.TextBox
        Me.txtRefX = New System.Windows.Forms.TextBox
        Me.cmnuConFac = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnActualizar = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkEsp = New System.Windows.Forms.CheckBox
        Me.chkConSal = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.grdDoc = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.fraDiasRot = New System.Windows.Forms.GroupBox
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmbRep = New System.Windows.Forms.ComboBox
        Me.gbOrd = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Bw1 = New System.ComponentModel.BackgroundWorker
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.chkInfAnu = New System.Windows.Forms.CheckBox
        Me.chkSinFolio = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CalcularToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ReferenciaToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.FiltrarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Doc = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Num = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.aRef = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Fec = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Venc = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Cli = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Nom = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Imp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Abo = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Sals = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Dias = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.GroupBox8.SuspendLayout()
        Me.cmnuGpoCorp.SuspendLayout()
        Me.cmnuConFac.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.fraDiasRot.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbOrd.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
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
        Me.imlToolBar.Images.SetKeyName(5, "Access_022.ico")
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(175, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción ")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre del cliente"
        Me.ToolTip1.SetToolTip(Me.Label2, "Búsqueda por nombre del cliente")
        '
        'txtCli
        '
        Me.txtCli.ContextMenu = Me.cmnuConCli
        Me.txtCli.Location = New System.Drawing.Point(8, 24)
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
        Me.lblSal.Location = New System.Drawing.Point(238, 24)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(92, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "1.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo del período")
        '
        'lblAbo
        '
        Me.lblAbo.Location = New System.Drawing.Point(146, 24)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(92, 20)
        Me.lblAbo.TabIndex = 110
        Me.lblAbo.Text = "1.00"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total de abonos")
        '
        'lblCar
        '
        Me.lblCar.Location = New System.Drawing.Point(54, 24)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(92, 20)
        Me.lblCar.TabIndex = 109
        Me.lblCar.Text = "1.00"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total de cargos")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(238, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo del período")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(146, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Abonos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de abonos")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(54, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 16)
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
        Me.lblLoc.Location = New System.Drawing.Point(8, 8)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(46, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Docs"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de documentos")
        '
        'lblDocs
        '
        Me.lblDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocs.Location = New System.Drawing.Point(8, 24)
        Me.lblDocs.Name = "lblDocs"
        Me.lblDocs.Size = New System.Drawing.Size(46, 20)
        Me.lblDocs.TabIndex = 113
        Me.lblDocs.Text = "1"
        Me.lblDocs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDocs, "Numero de documentos")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 151
        Me.Label3.Text = "Tipo de reporte"
        Me.ToolTip1.SetToolTip(Me.Label3, "Filtrar por saldo")
        '
        'radNum
        '
        Me.radNum.Checked = True
        Me.radNum.Location = New System.Drawing.Point(9, 26)
        Me.radNum.Name = "radNum"
        Me.radNum.Size = New System.Drawing.Size(32, 16)
        Me.radNum.TabIndex = 69
        Me.radNum.TabStop = True
        Me.radNum.Text = "#"
        Me.ToolTip1.SetToolTip(Me.radNum, "Ordenado por número")
        '
        'radNom
        '
        Me.radNom.Location = New System.Drawing.Point(41, 26)
        Me.radNom.Name = "radNom"
        Me.radNom.Size = New System.Drawing.Size(32, 16)
        Me.radNom.TabIndex = 141
        Me.radNom.Text = "N"
        Me.ToolTip1.SetToolTip(Me.radNom, "Ordenado por nombre")
        '
        'chkVen
        '
        Me.chkVen.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkVen.Location = New System.Drawing.Point(8, 8)
        Me.chkVen.Name = "chkVen"
        Me.chkVen.Size = New System.Drawing.Size(16, 32)
        Me.chkVen.TabIndex = 70
        Me.chkVen.Text = "V"
        Me.chkVen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkVen, "Sólo documentos vencidos")
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 652)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(957, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 146
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'txtGpo
        '
        Me.txtGpo.ContextMenu = Me.cmnuGpo
        Me.txtGpo.Location = New System.Drawing.Point(8, 24)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(24, 20)
        Me.txtGpo.TabIndex = 147
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Clic derecho para consultar grupos")
        '
        'cmnuGpo
        '
        Me.cmnuGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConGpo})
        '
        'mnuConGpo
        '
        Me.mnuConGpo.Index = 0
        Me.mnuConGpo.Text = "&Consultar grupos"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "L"
        Me.ToolTip1.SetToolTip(Me.Label7, "Localización")
        '
        'lblGpo
        '
        Me.lblGpo.Location = New System.Drawing.Point(32, 24)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(160, 20)
        Me.lblGpo.TabIndex = 148
        Me.lblGpo.Text = "LOC"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Localización")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(32, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 16)
        Me.Label8.TabIndex = 149
        Me.Label8.Text = "Localización"
        Me.ToolTip1.SetToolTip(Me.Label8, "Localización")
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Red
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(8, 576)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(49, 31)
        Me.btnCancelar.TabIndex = 157
        Me.ToolTip1.SetToolTip(Me.btnCancelar, "Cancelar proceso")
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.lblMov)
        Me.GroupBox8.Controls.Add(Me.lblDoc)
        Me.GroupBox8.Controls.Add(Me.lblTotCli)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.lblSalTot)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 511)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(220, 48)
        Me.GroupBox8.TabIndex = 158
        Me.GroupBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox8, "Información de la Base de Datos de Cuentas por Cobrar")
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(174, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 16)
        Me.Label15.TabIndex = 157
        Me.Label15.Text = "Movs"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label15, "Número de Movimientos")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(133, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 16)
        Me.Label16.TabIndex = 114
        Me.Label16.Text = "Docs"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label16, "Número de Documentos")
        '
        'lblMov
        '
        Me.lblMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMov.Location = New System.Drawing.Point(174, 24)
        Me.lblMov.Name = "lblMov"
        Me.lblMov.Size = New System.Drawing.Size(41, 20)
        Me.lblMov.TabIndex = 156
        Me.lblMov.Text = "999999"
        Me.lblMov.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblMov, "Total de Movimientos")
        '
        'lblDoc
        '
        Me.lblDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoc.Location = New System.Drawing.Point(133, 24)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(41, 20)
        Me.lblDoc.TabIndex = 155
        Me.lblDoc.Text = "999999"
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDoc, "Número de Documentos")
        '
        'lblTotCli
        '
        Me.lblTotCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotCli.Location = New System.Drawing.Point(8, 24)
        Me.lblTotCli.Name = "lblTotCli"
        Me.lblTotCli.Size = New System.Drawing.Size(41, 20)
        Me.lblTotCli.TabIndex = 113
        Me.lblTotCli.Text = "99999"
        Me.lblTotCli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotCli, "Total de clientes")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 16)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "Cli "
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label18, "Número de clientes")
        '
        'lblSalTot
        '
        Me.lblSalTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalTot.Location = New System.Drawing.Point(49, 24)
        Me.lblSalTot.Name = "lblSalTot"
        Me.lblSalTot.Size = New System.Drawing.Size(84, 20)
        Me.lblSalTot.TabIndex = 111
        Me.lblSalTot.Text = "99,999,999.99"
        Me.lblSalTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSalTot, "Saldo Total")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(49, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 16)
        Me.Label22.TabIndex = 108
        Me.Label22.Text = "Saldo Total"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label22, "Saldo Total")
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Corp"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Grupo corporativo")
        '
        'txtCorp
        '
        Me.txtCorp.ContextMenuStrip = Me.cmnuGpoCorp
        Me.txtCorp.Location = New System.Drawing.Point(8, 24)
        Me.txtCorp.MaxLength = 3
        Me.txtCorp.Name = "txtCorp"
        Me.txtCorp.Size = New System.Drawing.Size(32, 20)
        Me.txtCorp.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCorp, "Clic derecho para consultar grupos")
        '
        'cmnuGpoCorp
        '
        Me.cmnuGpoCorp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarGruposToolStripMenuItem})
        Me.cmnuGpoCorp.Name = "cmnuGpoCorp"
        Me.cmnuGpoCorp.Size = New System.Drawing.Size(166, 26)
        '
        'ConsultarGruposToolStripMenuItem
        '
        Me.ConsultarGruposToolStripMenuItem.Name = "ConsultarGruposToolStripMenuItem"
        Me.ConsultarGruposToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ConsultarGruposToolStripMenuItem.Text = "&Consultar grupos"
        '
        'chkDes
        '
        Me.chkDes.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkDes.Location = New System.Drawing.Point(8, 8)
        Me.chkDes.Name = "chkDes"
        Me.chkDes.Size = New System.Drawing.Size(16, 32)
        Me.chkDes.TabIndex = 70
        Me.chkDes.Text = "D"
        Me.chkDes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkDes, "Agregar descripcion a subtotal por cliente")
        '
        'txtDocX
        '
        Me.txtDocX.Enabled = False
        Me.txtDocX.Location = New System.Drawing.Point(15, 41)
        Me.txtDocX.MaxLength = 12
        Me.txtDocX.Name = "txtDocX"
        Me.txtDocX.Size = New System.Drawing.Size(74, 20)
        Me.txtDocX.TabIndex = 141
        Me.txtDocX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDocX, "Clic derecho para consultar documentos")
        '
        'txtRefX
        '
        Me.txtRefX.ContextMenuStrip = Me.cmnuConFac
        Me.txtRefX.Enabled = False
        Me.txtRefX.Location = New System.Drawing.Point(89, 41)
        Me.txtRefX.MaxLength = 12
        Me.txtRefX.Name = "txtRefX"
        Me.txtRefX.Size = New System.Drawing.Size(80, 20)
        Me.txtRefX.TabIndex = 142
        Me.txtRefX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtRefX, "Importe del cargo")
        '
        'cmnuConFac
        '
        Me.cmnuConFac.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.cmnuConFac.Name = "cmnuConCli"
        Me.cmnuConFac.Size = New System.Drawing.Size(171, 26)
        Me.cmnuConFac.Text = "Clic derecho para consultar facturas"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem1.Text = "&Consultar facturas"
        '
        'Label19
        '
        Me.Label19.ContextMenuStrip = Me.cmnuConFac
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(89, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.TabIndex = 143
        Me.Label19.Text = "Referencia"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label19, "Referencia (factura)")
        '
        'btnActualizar
        '
        Me.btnActualizar.BackgroundImage = CType(resources.GetObject("btnActualizar.BackgroundImage"), System.Drawing.Image)
        Me.btnActualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnActualizar.Location = New System.Drawing.Point(94, 65)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 144
        Me.btnActualizar.Text = "Actualizar"
        Me.ToolTip1.SetToolTip(Me.btnActualizar, "Actualizar referencia")
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Location = New System.Drawing.Point(25, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 23)
        Me.Button1.TabIndex = 145
        Me.Button1.Text = "Borrar"
        Me.ToolTip1.SetToolTip(Me.Button1, "Borrar referencia")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkEsp
        '
        Me.chkEsp.Location = New System.Drawing.Point(414, 613)
        Me.chkEsp.Name = "chkEsp"
        Me.chkEsp.Size = New System.Drawing.Size(71, 16)
        Me.chkEsp.TabIndex = 163
        Me.chkEsp.Text = "Especial"
        Me.ToolTip1.SetToolTip(Me.chkEsp, "Reporte especial")
        '
        'chkConSal
        '
        Me.chkConSal.Location = New System.Drawing.Point(501, 613)
        Me.chkConSal.Name = "chkConSal"
        Me.chkConSal.Size = New System.Drawing.Size(71, 16)
        Me.chkConSal.TabIndex = 164
        Me.chkConSal.Text = "Saldo > 0"
        Me.ToolTip1.SetToolTip(Me.chkConSal, "Reporte especial")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(757, 562)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(195, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.grdDoc)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(944, 458)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Location = New System.Drawing.Point(226, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(187, 100)
        Me.Panel1.TabIndex = 59
        Me.Panel1.Visible = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button1)
        Me.GroupBox11.Controls.Add(Me.btnActualizar)
        Me.GroupBox11.Controls.Add(Me.txtRefX)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.txtDocX)
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(178, 94)
        Me.GroupBox11.TabIndex = 58
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Modificar referencia (factura)"
        Me.GroupBox11.Visible = False
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(15, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 16)
        Me.Label17.TabIndex = 140
        Me.Label17.Text = "Documento"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grdDoc
        '
        Me.grdDoc.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdDoc.CaptionForeColor = System.Drawing.Color.White
        Me.grdDoc.CaptionText = "DOCUMENTOS"
        Me.grdDoc.CaptionVisible = False
        Me.grdDoc.DataMember = ""
        Me.grdDoc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc.Location = New System.Drawing.Point(8, 8)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.ReadOnly = True
        Me.grdDoc.Size = New System.Drawing.Size(928, 444)
        Me.grdDoc.TabIndex = 57
        Me.grdDoc.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdDoc
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Doc, Me.Num, Me.aRef, Me.Fec, Me.Venc, Me.Cli, Me.Nom, Me.Imp, Me.Abo, Me.Sals, Me.Dias})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabDoc"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(8, 8)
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
        Me.GroupBox3.Location = New System.Drawing.Point(342, 562)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(72, 48)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblDocs)
        Me.GroupBox4.Controls.Add(Me.lblLoc)
        Me.GroupBox4.Controls.Add(Me.lblSal)
        Me.GroupBox4.Controls.Add(Me.lblAbo)
        Me.GroupBox4.Controls.Add(Me.lblCar)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(612, 511)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(340, 48)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        '
        'fraDiasRot
        '
        Me.fraDiasRot.Controls.Add(Me.txtImp)
        Me.fraDiasRot.Controls.Add(Me.cmbSigno)
        Me.fraDiasRot.Controls.Add(Me.Label33)
        Me.fraDiasRot.Location = New System.Drawing.Point(272, 511)
        Me.fraDiasRot.Name = "fraDiasRot"
        Me.fraDiasRot.Size = New System.Drawing.Size(136, 48)
        Me.fraDiasRot.TabIndex = 2
        Me.fraDiasRot.TabStop = False
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Location = New System.Drawing.Point(414, 511)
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
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.cmbRep)
        Me.GroupBox6.Location = New System.Drawing.Point(417, 562)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox6.TabIndex = 143
        Me.GroupBox6.TabStop = False
        '
        'cmbRep
        '
        Me.cmbRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRep.Items.AddRange(New Object() {"Subtotal por fecha", "Subtotal por cliente", "Subtotal por tipo", "Total documentos"})
        Me.cmbRep.Location = New System.Drawing.Point(8, 24)
        Me.cmbRep.Name = "cmbRep"
        Me.cmbRep.Size = New System.Drawing.Size(120, 21)
        Me.cmbRep.TabIndex = 144
        '
        'gbOrd
        '
        Me.gbOrd.Controls.Add(Me.Label5)
        Me.gbOrd.Controls.Add(Me.radNum)
        Me.gbOrd.Controls.Add(Me.radNom)
        Me.gbOrd.Location = New System.Drawing.Point(259, 562)
        Me.gbOrd.Name = "gbOrd"
        Me.gbOrd.Size = New System.Drawing.Size(80, 48)
        Me.gbOrd.TabIndex = 144
        Me.gbOrd.TabStop = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Ordenado"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkVen)
        Me.GroupBox5.Location = New System.Drawing.Point(234, 511)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(32, 48)
        Me.GroupBox5.TabIndex = 145
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.lblGpo)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.txtGpo)
        Me.GroupBox7.Location = New System.Drawing.Point(555, 562)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox7.TabIndex = 148
        Me.GroupBox7.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.txtCorp)
        Me.GroupBox9.Location = New System.Drawing.Point(167, 562)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(56, 48)
        Me.GroupBox9.TabIndex = 159
        Me.GroupBox9.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.chkDes)
        Me.GroupBox10.Location = New System.Drawing.Point(225, 562)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(32, 48)
        Me.GroupBox10.TabIndex = 160
        Me.GroupBox10.TabStop = False
        '
        'chkInfAnu
        '
        Me.chkInfAnu.ForeColor = System.Drawing.Color.Red
        Me.chkInfAnu.Location = New System.Drawing.Point(175, 612)
        Me.chkInfAnu.Name = "chkInfAnu"
        Me.chkInfAnu.Size = New System.Drawing.Size(98, 16)
        Me.chkInfAnu.TabIndex = 161
        Me.chkInfAnu.Text = "Informe anual"
        '
        'chkSinFolio
        '
        Me.chkSinFolio.Location = New System.Drawing.Point(283, 612)
        Me.chkSinFolio.Name = "chkSinFolio"
        Me.chkSinFolio.Size = New System.Drawing.Size(125, 16)
        Me.chkSinFolio.TabIndex = 162
        Me.chkSinFolio.Text = "Sin folio asignado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.CalcularToolStripButton1, Me.InsertarToolStripButton, Me.ToolStripSeparator2, Me.ReferenciaToolStripButton2, Me.FiltrarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(957, 44)
        Me.ToolStrip1.TabIndex = 216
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
        'CalcularToolStripButton1
        '
        Me.CalcularToolStripButton1.Image = CType(resources.GetObject("CalcularToolStripButton1.Image"), System.Drawing.Image)
        Me.CalcularToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CalcularToolStripButton1.Name = "CalcularToolStripButton1"
        Me.CalcularToolStripButton1.Size = New System.Drawing.Size(54, 41)
        Me.CalcularToolStripButton1.Text = "&Calcular"
        Me.CalcularToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CalcularToolStripButton1.ToolTipText = "Calcular saldos"
        Me.CalcularToolStripButton1.Visible = False
        '
        'InsertarToolStripButton
        '
        Me.InsertarToolStripButton.Image = CType(resources.GetObject("InsertarToolStripButton.Image"), System.Drawing.Image)
        Me.InsertarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InsertarToolStripButton.Name = "InsertarToolStripButton"
        Me.InsertarToolStripButton.Size = New System.Drawing.Size(50, 41)
        Me.InsertarToolStripButton.Text = "&Insertar"
        Me.InsertarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.InsertarToolStripButton.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'ReferenciaToolStripButton2
        '
        Me.ReferenciaToolStripButton2.Image = CType(resources.GetObject("ReferenciaToolStripButton2.Image"), System.Drawing.Image)
        Me.ReferenciaToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReferenciaToolStripButton2.Name = "ReferenciaToolStripButton2"
        Me.ReferenciaToolStripButton2.Size = New System.Drawing.Size(66, 41)
        Me.ReferenciaToolStripButton2.Text = "&Referencia"
        Me.ReferenciaToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReferenciaToolStripButton2.ToolTipText = "Actualizar referencia"
        '
        'FiltrarToolStripButton1
        '
        Me.FiltrarToolStripButton1.Image = CType(resources.GetObject("FiltrarToolStripButton1.Image"), System.Drawing.Image)
        Me.FiltrarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FiltrarToolStripButton1.Name = "FiltrarToolStripButton1"
        Me.FiltrarToolStripButton1.Size = New System.Drawing.Size(41, 41)
        Me.FiltrarToolStripButton1.Text = "&Filtrar"
        Me.FiltrarToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 631)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 217
        Me.PicLogo.TabStop = False
        '
        'Doc
        '
        Me.Doc.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Doc.Format = ""
        Me.Doc.FormatInfo = Nothing
        Me.Doc.HeaderText = "Documento"
        Me.Doc.MappingName = "aDoc"
        Me.Doc.NullText = ""
        Me.Doc.ReadOnly = True
        Me.Doc.Width = 80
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
        Me.Num.Width = 30
        '
        'aRef
        '
        Me.aRef.Format = ""
        Me.aRef.FormatInfo = Nothing
        Me.aRef.HeaderText = "Ref"
        Me.aRef.MappingName = "aRef"
        Me.aRef.NullText = ""
        Me.aRef.ReadOnly = True
        Me.aRef.Width = 70
        '
        'Fec
        '
        Me.Fec.Format = ""
        Me.Fec.FormatInfo = Nothing
        Me.Fec.HeaderText = "  Fecha"
        Me.Fec.MappingName = "aFec"
        Me.Fec.NullText = ""
        Me.Fec.ReadOnly = True
        Me.Fec.Width = 70
        '
        'Venc
        '
        Me.Venc.Format = ""
        Me.Venc.FormatInfo = Nothing
        Me.Venc.HeaderText = "  Vence"
        Me.Venc.MappingName = "aVen"
        Me.Venc.NullText = ""
        Me.Venc.ReadOnly = True
        Me.Venc.Width = 70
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
        Me.Nom.Width = 402
        '
        'Imp
        '
        Me.Imp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Imp.Format = "#,##0.00"
        Me.Imp.FormatInfo = Nothing
        Me.Imp.HeaderText = "Importe  ."
        Me.Imp.MappingName = "aImp"
        Me.Imp.NullText = ""
        Me.Imp.ReadOnly = True
        Me.Imp.Width = 105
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
        Me.Abo.Width = 105
        '
        'Sals
        '
        Me.Sals.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sals.Format = "#,##0.00"
        Me.Sals.FormatInfo = Nothing
        Me.Sals.HeaderText = "Saldo  ."
        Me.Sals.MappingName = "aSal"
        Me.Sals.NullText = ""
        Me.Sals.ReadOnly = True
        Me.Sals.Width = 105
        '
        'Dias
        '
        Me.Dias.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Dias.Format = ""
        Me.Dias.FormatInfo = Nothing
        Me.Dias.HeaderText = "Dias"
        Me.Dias.MappingName = "aDia"
        Me.Dias.NullText = ""
        Me.Dias.ReadOnly = True
        Me.Dias.Width = 30
        '
        'frmCxc_ConsultarDocs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(957, 668)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.chkConSal)
        Me.Controls.Add(Me.chkEsp)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.gbOrd)
        Me.Controls.Add(Me.chkSinFolio)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.chkInfAnu)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.fraDiasRot)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarDocs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Documentos"
        Me.GroupBox8.ResumeLayout(False)
        Me.cmnuGpoCorp.ResumeLayout(False)
        Me.cmnuConFac.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.fraDiasRot.ResumeLayout(False)
        Me.fraDiasRot.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.gbOrd.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
