#Region "Imports"

Imports System
Imports System.Drawing.Printing
Imports System.runtime.InteropServices
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

#End Region
Namespace WelnoNo
Partial Public Class frmCxc_ManBorCdx
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ManBorCdx))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCli = New System.Windows.Forms.TextBox()
        Me.cmnuConCli = New System.Windows.Forms.ContextMenu()
        Me.mniConCli = New System.Windows.Forms.MenuItem()
        Me.cmbSigno = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtImp = New System.Windows.Forms.TextBox()
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.lblDocs = New System.Windows.Forms.Label()
        Me.lblLoc = New System.Windows.Forms.Label()
        Me.lblSal = New System.Windows.Forms.Label()
        Me.lblAbo = New System.Windows.Forms.Label()
        Me.lblCar = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radNum = New System.Windows.Forms.RadioButton()
        Me.radNom = New System.Windows.Forms.RadioButton()
        Me.chkRep = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDoc = New System.Windows.Forms.TextBox()
        Me.cmnuDoc = New System.Windows.Forms.ContextMenu()
        Me.mnuConDoc = New System.Windows.Forms.MenuItem()
        Me.chkRec = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCarX = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dtpFecX = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpVenX = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDesX = New System.Windows.Forms.TextBox()
        Me.txtAboX = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblDocX = New System.Windows.Forms.Label()
        Me.lblNumX = New System.Windows.Forms.Label()
        Me.lblDiasX = New System.Windows.Forms.Label()
        Me.grdCdx2 = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle()
        Me.lblReg2 = New System.Windows.Forms.Label()
        Me.lblHaber = New System.Windows.Forms.Label()
        Me.lblDebe = New System.Windows.Forms.Label()
        Me.lblMsgBD = New System.Windows.Forms.Label()
        Me.lblPoliza = New System.Windows.Forms.Label()
        Me.lblBDCnt = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdDoc = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.fraDiasRot = New System.Windows.Forms.GroupBox()
        Me.fraFec = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmbRep = New System.Windows.Forms.ComboBox()
        Me.gbOrd = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbRep = New System.Windows.Forms.GroupBox()
        Me.fraDoc = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.fraPoliza = New System.Windows.Forms.GroupBox()
        Me.fraPoliza2 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.LimpiaToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.panCnt = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CtaB = New DataGridTextBoxColumnNoActiveCell()
        Me.DescB = New DataGridTextBoxColumnNoActiveCell()
        Me.ConcB = New DataGridTextBoxColumnNoActiveCell()
        Me.DebeB = New DataGridTextBoxColumnNoActiveCell()
        Me.HaberB = New DataGridTextBoxColumnNoActiveCell()
        Me.Doc = New DataGridTextBoxColumnNoActiveCell()
        Me.Num = New DataGridTextBoxColumnNoActiveCell()
        Me.Fec = New DataGridTextBoxColumnNoActiveCell()
        Me.Venc = New DataGridTextBoxColumnNoActiveCell()
        Me.Imp = New DataGridTextBoxColumnNoActiveCell()
        Me.Abo = New DataGridTextBoxColumnNoActiveCell()
        Me.Sals = New DataGridTextBoxColumnNoActiveCell()
        Me.Cli = New DataGridTextBoxColumnNoActiveCell()
        Me.Nom = New DataGridTextBoxColumnNoActiveCell()
        Me.Des = New DataGridTextBoxColumnNoActiveCell()
        Me.Pol = New DataGridTextBoxColumnNoActiveCell()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDiasRot.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbOrd.SuspendLayout()
        Me.gbRep.SuspendLayout()
        Me.fraDoc.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.fraPoliza.SuspendLayout()
        Me.fraPoliza2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label33.Text = "Filtrar por Cargos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label33, "Filtrar por cargos")
        '
        'txtImp
        '
        Me.txtImp.Location = New System.Drawing.Point(48, 24)
        Me.txtImp.MaxLength = 12
        Me.txtImp.Name = "txtImp"
        Me.txtImp.Size = New System.Drawing.Size(80, 20)
        Me.txtImp.TabIndex = 1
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
        'lblDocs
        '
        Me.lblDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocs.Location = New System.Drawing.Point(8, 24)
        Me.lblDocs.Name = "lblDocs"
        Me.lblDocs.Size = New System.Drawing.Size(32, 20)
        Me.lblDocs.TabIndex = 113
        Me.lblDocs.Text = "1"
        Me.lblDocs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDocs, "Numero de movimientos")
        '
        'lblLoc
        '
        Me.lblLoc.Location = New System.Drawing.Point(8, 8)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(32, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Mov"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de documentos")
        '
        'lblSal
        '
        Me.lblSal.Location = New System.Drawing.Point(200, 24)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(80, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "1.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo actual")
        '
        'lblAbo
        '
        Me.lblAbo.Location = New System.Drawing.Point(120, 24)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(80, 20)
        Me.lblAbo.TabIndex = 110
        Me.lblAbo.Text = "1.00"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total de abonos")
        '
        'lblCar
        '
        Me.lblCar.Location = New System.Drawing.Point(40, 24)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(80, 20)
        Me.lblCar.TabIndex = 109
        Me.lblCar.Text = "1.00"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total de cargos")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(200, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo actual")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(120, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Abonos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de abonos")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(40, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Cargos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "Total de cargos")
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
        'chkRep
        '
        Me.chkRep.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkRep.Location = New System.Drawing.Point(6, 8)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(34, 32)
        Me.chkRep.TabIndex = 141
        Me.chkRep.Text = "Sub"
        Me.ToolTip1.SetToolTip(Me.chkRep, "Subtotal por documento")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "Documento"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Subtotal por documento")
        '
        'txtDoc
        '
        Me.txtDoc.ContextMenu = Me.cmnuDoc
        Me.txtDoc.Location = New System.Drawing.Point(8, 24)
        Me.txtDoc.MaxLength = 12
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(72, 20)
        Me.txtDoc.TabIndex = 0
        Me.txtDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDoc, "Clic derecho para consultar documentos")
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
        'chkRec
        '
        Me.chkRec.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkRec.Location = New System.Drawing.Point(11, 8)
        Me.chkRec.Name = "chkRec"
        Me.chkRec.Size = New System.Drawing.Size(31, 32)
        Me.chkRec.TabIndex = 141
        Me.chkRec.Text = "Rec"
        Me.ToolTip1.SetToolTip(Me.chkRec, "Imprimir recibo de pago")
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(96, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 16)
        Me.Label19.TabIndex = 127
        Me.Label19.Text = "Num"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label19, "Número de documento")
        '
        'txtCarX
        '
        Me.txtCarX.ContextMenu = Me.cmnuDoc
        Me.txtCarX.Location = New System.Drawing.Point(128, 32)
        Me.txtCarX.MaxLength = 12
        Me.txtCarX.Name = "txtCarX"
        Me.txtCarX.Size = New System.Drawing.Size(80, 20)
        Me.txtCarX.TabIndex = 0
        Me.txtCarX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCarX, "Importe del cargo")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(464, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Dias"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Días de crédito")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(128, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "Cargo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label10, "Importe del cargo")
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(8, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 16)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "Documento"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label15, "Documento")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(288, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 16)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "Fecha"
        Me.ToolTip1.SetToolTip(Me.Label16, "Fecha de documento o pago")
        '
        'dtpFecX
        '
        Me.dtpFecX.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecX.Location = New System.Drawing.Point(288, 32)
        Me.dtpFecX.Name = "dtpFecX"
        Me.dtpFecX.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecX.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dtpFecX, "Fecha de documento o pago")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(376, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 16)
        Me.Label17.TabIndex = 124
        Me.Label17.Text = "Vencimiento"
        Me.ToolTip1.SetToolTip(Me.Label17, "Fecha de vencimiento")
        '
        'dtpVenX
        '
        Me.dtpVenX.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVenX.Location = New System.Drawing.Point(376, 32)
        Me.dtpVenX.Name = "dtpVenX"
        Me.dtpVenX.Size = New System.Drawing.Size(88, 20)
        Me.dtpVenX.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dtpVenX, "Fecha de vencimiento")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(496, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(256, 16)
        Me.Label18.TabIndex = 129
        Me.Label18.Text = "Descripción del movimiento"
        Me.ToolTip1.SetToolTip(Me.Label18, "Descripción del movimiento")
        '
        'txtDesX
        '
        Me.txtDesX.Location = New System.Drawing.Point(496, 32)
        Me.txtDesX.MaxLength = 120
        Me.txtDesX.Name = "txtDesX"
        Me.txtDesX.Size = New System.Drawing.Size(256, 20)
        Me.txtDesX.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtDesX, "Descripción del movimiento")
        '
        'txtAboX
        '
        Me.txtAboX.ContextMenu = Me.cmnuDoc
        Me.txtAboX.Location = New System.Drawing.Point(208, 32)
        Me.txtAboX.MaxLength = 12
        Me.txtAboX.Name = "txtAboX"
        Me.txtAboX.Size = New System.Drawing.Size(80, 20)
        Me.txtAboX.TabIndex = 1
        Me.txtAboX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAboX, "Importe del abono")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(208, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 131
        Me.Label20.Text = "Abono"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label20, "Importe del abono")
        '
        'lblDocX
        '
        Me.lblDocX.Location = New System.Drawing.Point(8, 32)
        Me.lblDocX.Name = "lblDocX"
        Me.lblDocX.Size = New System.Drawing.Size(74, 20)
        Me.lblDocX.TabIndex = 132
        Me.lblDocX.Text = "123"
        Me.lblDocX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDocX, "Documento")
        '
        'lblNumX
        '
        Me.lblNumX.Location = New System.Drawing.Point(96, 32)
        Me.lblNumX.Name = "lblNumX"
        Me.lblNumX.Size = New System.Drawing.Size(32, 20)
        Me.lblNumX.TabIndex = 133
        Me.lblNumX.Text = "01"
        Me.lblNumX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNumX, "Número de documento")
        '
        'lblDiasX
        '
        Me.lblDiasX.Location = New System.Drawing.Point(464, 32)
        Me.lblDiasX.Name = "lblDiasX"
        Me.lblDiasX.Size = New System.Drawing.Size(32, 20)
        Me.lblDiasX.TabIndex = 136
        Me.lblDiasX.Text = "1"
        Me.lblDiasX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDiasX, "Días de crédito")
        '
        'grdCdx2
        '
        Me.grdCdx2.AllowSorting = False
        Me.grdCdx2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCdx2.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx2.CaptionText = "Aplicación   Contable"
        Me.grdCdx2.CaptionVisible = False
        Me.grdCdx2.DataMember = ""
        Me.grdCdx2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx2.Location = New System.Drawing.Point(8, 8)
        Me.grdCdx2.Name = "grdCdx2"
        Me.grdCdx2.ReadOnly = True
        Me.grdCdx2.Size = New System.Drawing.Size(888, 191)
        Me.grdCdx2.TabIndex = 1
        Me.grdCdx2.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.grdCdx2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grdCdx2, "Aplicación contable")
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle2.DataGrid = Me.grdCdx2
        Me.DataGridTableStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.CtaB, Me.DescB, Me.ConcB, Me.DebeB, Me.HaberB})
        Me.DataGridTableStyle2.HeaderBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tblCdx2"
        Me.DataGridTableStyle2.ReadOnly = True
        Me.DataGridTableStyle2.RowHeadersVisible = False
        '
        'lblReg2
        '
        Me.lblReg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReg2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReg2.Location = New System.Drawing.Point(11, 8)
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
        Me.lblHaber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHaber.Location = New System.Drawing.Point(152, 8)
        Me.lblHaber.Name = "lblHaber"
        Me.lblHaber.Size = New System.Drawing.Size(104, 16)
        Me.lblHaber.TabIndex = 1
        Me.lblHaber.Text = "1.00"
        Me.lblHaber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblHaber, "Total haber")
        '
        'lblDebe
        '
        Me.lblDebe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDebe.Location = New System.Drawing.Point(47, 8)
        Me.lblDebe.Name = "lblDebe"
        Me.lblDebe.Size = New System.Drawing.Size(104, 16)
        Me.lblDebe.TabIndex = 0
        Me.lblDebe.Text = "1.00"
        Me.lblDebe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDebe, "Total debe")
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(459, 635)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(168, 29)
        Me.lblMsgBD.TabIndex = 145
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        Me.lblMsgBD.Visible = False
        '
        'lblPoliza
        '
        Me.lblPoliza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoliza.ForeColor = System.Drawing.Color.Blue
        Me.lblPoliza.Location = New System.Drawing.Point(195, 640)
        Me.lblPoliza.Name = "lblPoliza"
        Me.lblPoliza.Size = New System.Drawing.Size(168, 24)
        Me.lblPoliza.TabIndex = 146
        Me.lblPoliza.Text = "POLIZA"
        Me.lblPoliza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPoliza, "Póliza contable")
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdDoc)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 256)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdDoc
        '
        Me.grdDoc.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdDoc.CaptionForeColor = System.Drawing.Color.White
        Me.grdDoc.CaptionVisible = False
        Me.grdDoc.DataMember = ""
        Me.grdDoc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc.Location = New System.Drawing.Point(8, 8)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.ReadOnly = True
        Me.grdDoc.Size = New System.Drawing.Size(744, 240)
        Me.grdDoc.TabIndex = 57
        Me.grdDoc.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdDoc
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Doc, Me.Num, Me.Fec, Me.Venc, Me.Imp, Me.Abo, Me.Sals, Me.Cli, Me.Nom, Me.Des, Me.Pol})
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
        Me.GroupBox3.Location = New System.Drawing.Point(96, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(72, 48)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'fraDiasRot
        '
        Me.fraDiasRot.Controls.Add(Me.txtImp)
        Me.fraDiasRot.Controls.Add(Me.cmbSigno)
        Me.fraDiasRot.Controls.Add(Me.Label33)
        Me.fraDiasRot.Location = New System.Drawing.Point(776, 359)
        Me.fraDiasRot.Name = "fraDiasRot"
        Me.fraDiasRot.Size = New System.Drawing.Size(136, 48)
        Me.fraDiasRot.TabIndex = 6
        Me.fraDiasRot.TabStop = False
        Me.fraDiasRot.Visible = False
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Location = New System.Drawing.Point(8, 56)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(192, 48)
        Me.fraFec.TabIndex = 3
        Me.fraFec.TabStop = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "De fecha"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(96, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "A fecha"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.GroupBox4.Location = New System.Drawing.Point(480, 367)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(288, 48)
        Me.GroupBox4.TabIndex = 139
        Me.GroupBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.cmbRep)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        '
        'cmbRep
        '
        Me.cmbRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRep.Items.AddRange(New Object() {"Subtotal por fecha", "Subtotal por cliente", "Subtotal por tipo", "Total movimientos"})
        Me.cmbRep.Location = New System.Drawing.Point(8, 24)
        Me.cmbRep.Name = "cmbRep"
        Me.cmbRep.Size = New System.Drawing.Size(120, 21)
        Me.cmbRep.TabIndex = 0
        '
        'gbOrd
        '
        Me.gbOrd.Controls.Add(Me.Label5)
        Me.gbOrd.Controls.Add(Me.radNum)
        Me.gbOrd.Controls.Add(Me.radNom)
        Me.gbOrd.Location = New System.Drawing.Point(104, 200)
        Me.gbOrd.Name = "gbOrd"
        Me.gbOrd.Size = New System.Drawing.Size(80, 48)
        Me.gbOrd.TabIndex = 145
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
        'gbRep
        '
        Me.gbRep.Controls.Add(Me.chkRep)
        Me.gbRep.Location = New System.Drawing.Point(56, 200)
        Me.gbRep.Name = "gbRep"
        Me.gbRep.Size = New System.Drawing.Size(48, 48)
        Me.gbRep.TabIndex = 146
        Me.gbRep.TabStop = False
        '
        'fraDoc
        '
        Me.fraDoc.Controls.Add(Me.txtDoc)
        Me.fraDoc.Controls.Add(Me.Label7)
        Me.fraDoc.Location = New System.Drawing.Point(8, 8)
        Me.fraDoc.Name = "fraDoc"
        Me.fraDoc.Size = New System.Drawing.Size(88, 48)
        Me.fraDoc.TabIndex = 1
        Me.fraDoc.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkRec)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(48, 48)
        Me.GroupBox5.TabIndex = 148
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.fraDoc)
        Me.GroupBox7.Controls.Add(Me.GroupBox2)
        Me.GroupBox7.Controls.Add(Me.fraFec)
        Me.GroupBox7.Controls.Add(Me.GroupBox3)
        Me.GroupBox7.Controls.Add(Me.GroupBox6)
        Me.GroupBox7.Controls.Add(Me.gbOrd)
        Me.GroupBox7.Controls.Add(Me.GroupBox5)
        Me.GroupBox7.Controls.Add(Me.gbRep)
        Me.GroupBox7.Location = New System.Drawing.Point(768, 111)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(208, 304)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblDiasX)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.lblNumX)
        Me.GroupBox8.Controls.Add(Me.lblDocX)
        Me.GroupBox8.Controls.Add(Me.txtAboX)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.txtDesX)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.txtCarX)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.dtpFecX)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.dtpVenX)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(760, 64)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(81, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 16)
        Me.Label24.TabIndex = 135
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(81, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 20)
        Me.Label23.TabIndex = 134
        Me.Label23.Text = "/"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraPoliza
        '
        Me.fraPoliza.Controls.Add(Me.grdCdx2)
        Me.fraPoliza.Location = New System.Drawing.Point(8, 419)
        Me.fraPoliza.Name = "fraPoliza"
        Me.fraPoliza.Size = New System.Drawing.Size(904, 205)
        Me.fraPoliza.TabIndex = 143
        Me.fraPoliza.TabStop = False
        '
        'fraPoliza2
        '
        Me.fraPoliza2.Controls.Add(Me.lblReg2)
        Me.fraPoliza2.Controls.Add(Me.lblHaber)
        Me.fraPoliza2.Controls.Add(Me.lblDebe)
        Me.fraPoliza2.Location = New System.Drawing.Point(633, 624)
        Me.fraPoliza2.Name = "fraPoliza2"
        Me.fraPoliza2.Size = New System.Drawing.Size(280, 32)
        Me.fraPoliza2.TabIndex = 144
        Me.fraPoliza2.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2, Me.BorrarToolStripButton1, Me.LimpiaToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(982, 44)
        Me.ToolStrip1.TabIndex = 222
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
        Me.InsertarToolStripButton.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'BorrarToolStripButton1
        '
        Me.BorrarToolStripButton1.Image = CType(resources.GetObject("BorrarToolStripButton1.Image"), System.Drawing.Image)
        Me.BorrarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton1.Name = "BorrarToolStripButton1"
        Me.BorrarToolStripButton1.Size = New System.Drawing.Size(43, 41)
        Me.BorrarToolStripButton1.Text = "&Borrar"
        Me.BorrarToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BorrarToolStripButton1.ToolTipText = "Borrar movimiento"
        '
        'LimpiaToolStripButton1
        '
        Me.LimpiaToolStripButton1.Image = CType(resources.GetObject("LimpiaToolStripButton1.Image"), System.Drawing.Image)
        Me.LimpiaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LimpiaToolStripButton1.Name = "LimpiaToolStripButton1"
        Me.LimpiaToolStripButton1.Size = New System.Drawing.Size(51, 41)
        Me.LimpiaToolStripButton1.Text = "&Limpiar"
        Me.LimpiaToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.LimpiaToolStripButton1.ToolTipText = "Limpia registro"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 640)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 228
        Me.PicLogo.TabStop = False
        '
        'panCnt
        '
        Me.panCnt.Controls.Add(Me.lblBDCnt)
        Me.panCnt.Controls.Add(Me.PictureBox2)
        Me.panCnt.Location = New System.Drawing.Point(928, 611)
        Me.panCnt.Name = "panCnt"
        Me.panCnt.Size = New System.Drawing.Size(48, 45)
        Me.panCnt.TabIndex = 229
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
        'CtaB
        '
        Me.CtaB.Format = ""
        Me.CtaB.FormatInfo = Nothing
        Me.CtaB.HeaderText = "           Cuenta"
        Me.CtaB.MappingName = "aCta"
        Me.CtaB.NullText = ""
        Me.CtaB.ReadOnly = True
        Me.CtaB.Width = 115
        '
        'DescB
        '
        Me.DescB.Format = ""
        Me.DescB.FormatInfo = Nothing
        Me.DescB.HeaderText = "Descripción"
        Me.DescB.MappingName = "aNom"
        Me.DescB.NullText = ""
        Me.DescB.ReadOnly = True
        Me.DescB.Width = 225
        '
        'ConcB
        '
        Me.ConcB.Format = ""
        Me.ConcB.FormatInfo = Nothing
        Me.ConcB.HeaderText = "Concepto"
        Me.ConcB.MappingName = "aDes"
        Me.ConcB.NullText = ""
        Me.ConcB.ReadOnly = True
        Me.ConcB.Width = 312
        '
        'DebeB
        '
        Me.DebeB.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DebeB.Format = "#,##0.00"
        Me.DebeB.FormatInfo = Nothing
        Me.DebeB.HeaderText = "Debe  ."
        Me.DebeB.MappingName = "aDeb"
        Me.DebeB.NullText = ""
        Me.DebeB.ReadOnly = True
        Me.DebeB.Width = 110
        '
        'HaberB
        '
        Me.HaberB.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.HaberB.Format = "#,##0.00"
        Me.HaberB.FormatInfo = Nothing
        Me.HaberB.HeaderText = "Haber  ."
        Me.HaberB.MappingName = "aHab"
        Me.HaberB.NullText = ""
        Me.HaberB.ReadOnly = True
        Me.HaberB.Width = 110
        '
        'Doc
        '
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
        Me.Venc.HeaderText = "Vencimiento"
        Me.Venc.MappingName = "aVen"
        Me.Venc.NullText = ""
        Me.Venc.ReadOnly = True
        Me.Venc.Width = 70
        '
        'Imp
        '
        Me.Imp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Imp.Format = "#,##0.00"
        Me.Imp.FormatInfo = Nothing
        Me.Imp.HeaderText = "Cargos  ."
        Me.Imp.MappingName = "aDeb"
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
        Me.Abo.MappingName = "aHab"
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
        Me.Nom.Width = 246
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "  Descripción"
        Me.Des.MappingName = "aDes"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 250
        '
        'Pol
        '
        Me.Pol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Pol.Format = ""
        Me.Pol.FormatInfo = Nothing
        Me.Pol.HeaderText = "Póliza Contable"
        Me.Pol.MappingName = "aPol"
        Me.Pol.NullText = ""
        Me.Pol.ReadOnly = True
        Me.Pol.Width = 85
        '
        'frmCxc_ManBorCdx
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(982, 668)
        Me.Controls.Add(Me.panCnt)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblPoliza)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.fraPoliza2)
        Me.Controls.Add(Me.fraPoliza)
        Me.Controls.Add(Me.fraDiasRot)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ManBorCdx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Borrar Movimientos"
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDiasRot.ResumeLayout(False)
        Me.fraDiasRot.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.gbOrd.ResumeLayout(False)
        Me.gbRep.ResumeLayout(False)
        Me.fraDoc.ResumeLayout(False)
        Me.fraDoc.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.fraPoliza.ResumeLayout(False)
        Me.fraPoliza2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panCnt.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
