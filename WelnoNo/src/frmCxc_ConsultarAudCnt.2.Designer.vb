Namespace WelnoNo
Partial Class frmCxc_ConsultarAudCnt
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarAudCnt))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.lblDocs = New System.Windows.Forms.Label
        Me.lblLoc = New System.Windows.Forms.Label
        Me.lblSal = New System.Windows.Forms.Label
        Me.lblAbo = New System.Windows.Forms.Label
        Me.lblCar = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbTip = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbAudCxp = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblMov = New System.Windows.Forms.Label
        Me.lblDoc = New System.Windows.Forms.Label
        Me.lblCliTot = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblSalTot = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.cmbAud = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmnuConCli = New System.Windows.Forms.ContextMenu
        Me.mniConCli = New System.Windows.Forms.MenuItem
        Me.cmnuDoc = New System.Windows.Forms.ContextMenu
        Me.mnuConDoc = New System.Windows.Forms.MenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdDoc = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.grdDoc2 = New System.Windows.Forms.DataGrid
        Me.grdCdx2 = New System.Windows.Forms.DataGrid
        Me.Bw1 = New System.ComponentModel.BackgroundWorker
        Me.fraAud = New System.Windows.Forms.GroupBox
        Me.btnAud = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AuditarCntToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.AuditarCxcToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Fec = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Doc = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Num = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Deb = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Hab = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Cli = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Nom = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Des = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Pol = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFec.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.grdDoc2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAud.SuspendLayout()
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
        Me.imlToolBar.Images.SetKeyName(6, "ATLDLG.ico")
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(136, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción ")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre"
        Me.ToolTip1.SetToolTip(Me.Label2, "Búsqueda por nombre del cliente")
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
        Me.lblDocs.Size = New System.Drawing.Size(44, 20)
        Me.lblDocs.TabIndex = 113
        Me.lblDocs.Text = "1"
        Me.lblDocs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDocs, "Numero de movimientos")
        '
        'lblLoc
        '
        Me.lblLoc.Location = New System.Drawing.Point(8, 8)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(44, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Mov"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de documentos")
        '
        'lblSal
        '
        Me.lblSal.Location = New System.Drawing.Point(234, 24)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(91, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "1.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo")
        '
        'lblAbo
        '
        Me.lblAbo.Location = New System.Drawing.Point(143, 24)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(91, 20)
        Me.lblAbo.TabIndex = 110
        Me.lblAbo.Text = "1.00"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total de abonos")
        '
        'lblCar
        '
        Me.lblCar.Location = New System.Drawing.Point(52, 24)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(91, 20)
        Me.lblCar.TabIndex = 109
        Me.lblCar.Text = "1.00"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total de cargos")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(234, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(143, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Abonos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de abonos")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(52, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 16)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Cargos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "Total de cargos")
        '
        'cmbTip
        '
        Me.cmbTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTip.Items.AddRange(New Object() {"Todos", "Pagos", "Facturado"})
        Me.cmbTip.Location = New System.Drawing.Point(8, 24)
        Me.cmbTip.Name = "cmbTip"
        Me.cmbTip.Size = New System.Drawing.Size(80, 21)
        Me.cmbTip.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbTip, "Tipo de movimiento")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Movimiento"
        Me.ToolTip1.SetToolTip(Me.Label3, "Tipo de movimiento")
        '
        'cmbAudCxp
        '
        Me.cmbAudCxp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudCxp.Items.AddRange(New Object() {"Todos", "Registrados", "No registrados"})
        Me.cmbAudCxp.Location = New System.Drawing.Point(8, 24)
        Me.cmbAudCxp.Name = "cmbAudCxp"
        Me.cmbAudCxp.Size = New System.Drawing.Size(96, 21)
        Me.cmbAudCxp.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbAudCxp, "Auditoria Erp CXP-CNT")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Auditoria Cnt"
        Me.ToolTip1.SetToolTip(Me.Label9, "Auditoria Erp COM-CNT")
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 635)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(1014, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 153
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.lblMov)
        Me.GroupBox8.Controls.Add(Me.lblDoc)
        Me.GroupBox8.Controls.Add(Me.lblCliTot)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.lblSalTot)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 537)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(220, 48)
        Me.GroupBox8.TabIndex = 157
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
        Me.ToolTip1.SetToolTip(Me.lblMov, "Número de Movimientos")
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
        'lblCliTot
        '
        Me.lblCliTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliTot.Location = New System.Drawing.Point(8, 24)
        Me.lblCliTot.Name = "lblCliTot"
        Me.lblCliTot.Size = New System.Drawing.Size(41, 20)
        Me.lblCliTot.TabIndex = 113
        Me.lblCliTot.Text = "99999"
        Me.lblCliTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCliTot, "Número de clientes")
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
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Red
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(107, 602)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(49, 31)
        Me.btnCancelar.TabIndex = 158
        Me.ToolTip1.SetToolTip(Me.btnCancelar, "Cancelar proceso")
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'cmbAud
        '
        Me.cmbAud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAud.Items.AddRange(New Object() {"Que el importe del documento sea igual al del cargo en el cardex", "Que el documento tenga al menos un cargo en cardex", "Que exita un documento para un registro en cardex", "Que exista el cliente en documentos y cardex", "Que el saldo en Cuentas por cobrar sea igual al de Contabilidad", "Que el saldo total en Cxc sea igual al saldo total de Contabilidad"})
        Me.cmbAud.Location = New System.Drawing.Point(8, 24)
        Me.cmbAud.Name = "cmbAud"
        Me.cmbAud.Size = New System.Drawing.Size(331, 21)
        Me.cmbAud.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbAud, "Auditoria Erp CXP-CNT")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(331, 16)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Otras Auditorias"
        Me.ToolTip1.SetToolTip(Me.Label4, "Auditoria Erp COM-CNT")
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
        'cmnuDoc
        '
        Me.cmnuDoc.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConDoc})
        '
        'mnuConDoc
        '
        Me.mnuConDoc.Index = 0
        Me.mnuConDoc.Text = "&Consultar documentos"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(850, 585)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdDoc)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(995, 481)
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
        Me.grdDoc.Location = New System.Drawing.Point(6, 12)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.ReadOnly = True
        Me.grdDoc.Size = New System.Drawing.Size(982, 457)
        Me.grdDoc.TabIndex = 57
        Me.grdDoc.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdDoc
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Fec, Me.Doc, Me.Num, Me.Deb, Me.Hab, Me.Cli, Me.Nom, Me.Des, Me.Pol})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabDoc"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Location = New System.Drawing.Point(474, 537)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(192, 48)
        Me.fraFec.TabIndex = 138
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
        Me.GroupBox4.Location = New System.Drawing.Point(672, 537)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(332, 48)
        Me.GroupBox4.TabIndex = 139
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbTip)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(748, 585)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 48)
        Me.GroupBox3.TabIndex = 152
        Me.GroupBox3.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmbAudCxp)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Location = New System.Drawing.Point(630, 585)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(112, 48)
        Me.GroupBox7.TabIndex = 151
        Me.GroupBox7.TabStop = False
        '
        'grdDoc2
        '
        Me.grdDoc2.DataMember = ""
        Me.grdDoc2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc2.Location = New System.Drawing.Point(107, 557)
        Me.grdDoc2.Name = "grdDoc2"
        Me.grdDoc2.Size = New System.Drawing.Size(14, 17)
        Me.grdDoc2.TabIndex = 154
        Me.grdDoc2.Visible = False
        '
        'grdCdx2
        '
        Me.grdCdx2.DataMember = ""
        Me.grdCdx2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx2.Location = New System.Drawing.Point(121, 557)
        Me.grdCdx2.Name = "grdCdx2"
        Me.grdCdx2.Size = New System.Drawing.Size(15, 17)
        Me.grdCdx2.TabIndex = 156
        Me.grdCdx2.Visible = False
        '
        'fraAud
        '
        Me.fraAud.Controls.Add(Me.btnAud)
        Me.fraAud.Controls.Add(Me.cmbAud)
        Me.fraAud.Controls.Add(Me.Label4)
        Me.fraAud.Location = New System.Drawing.Point(211, 585)
        Me.fraAud.Name = "fraAud"
        Me.fraAud.Size = New System.Drawing.Size(414, 48)
        Me.fraAud.TabIndex = 159
        Me.fraAud.TabStop = False
        Me.fraAud.Visible = False
        '
        'btnAud
        '
        Me.btnAud.Location = New System.Drawing.Point(345, 22)
        Me.btnAud.Name = "btnAud"
        Me.btnAud.Size = New System.Drawing.Size(63, 23)
        Me.btnAud.TabIndex = 69
        Me.btnAud.Text = "Auditar"
        Me.btnAud.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2, Me.AuditarCntToolStripButton1, Me.AuditarCxcToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 44)
        Me.ToolStrip1.TabIndex = 210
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
        'AuditarCntToolStripButton1
        '
        Me.AuditarCntToolStripButton1.Image = CType(resources.GetObject("AuditarCntToolStripButton1.Image"), System.Drawing.Image)
        Me.AuditarCntToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AuditarCntToolStripButton1.Name = "AuditarCntToolStripButton1"
        Me.AuditarCntToolStripButton1.Size = New System.Drawing.Size(72, 41)
        Me.AuditarCntToolStripButton1.Text = "&Auditar Cnt"
        Me.AuditarCntToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AuditarCntToolStripButton1.ToolTipText = "Auditar que todos los movimientos esten registrados en Contabilidad"
        '
        'AuditarCxcToolStripButton1
        '
        Me.AuditarCxcToolStripButton1.Image = CType(resources.GetObject("AuditarCxcToolStripButton1.Image"), System.Drawing.Image)
        Me.AuditarCxcToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AuditarCxcToolStripButton1.Name = "AuditarCxcToolStripButton1"
        Me.AuditarCxcToolStripButton1.Size = New System.Drawing.Size(74, 41)
        Me.AuditarCxcToolStripButton1.Text = "&Auditar CxC"
        Me.AuditarCxcToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AuditarCxcToolStripButton1.ToolTipText = "Auditar que los saldos de Cuentas por cobrar y Contabildiad sean iguales"
        Me.AuditarCxcToolStripButton1.Visible = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(15, 609)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 211
        Me.PicLogo.TabStop = False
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
        'Deb
        '
        Me.Deb.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Deb.Format = "#,##0.00"
        Me.Deb.FormatInfo = Nothing
        Me.Deb.HeaderText = "Cargos  ."
        Me.Deb.MappingName = "aDeb"
        Me.Deb.NullText = ""
        Me.Deb.ReadOnly = True
        Me.Deb.Width = 105
        '
        'Hab
        '
        Me.Hab.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Hab.Format = "#,##0.00"
        Me.Hab.FormatInfo = Nothing
        Me.Hab.HeaderText = "Abonos  ."
        Me.Hab.MappingName = "aHab"
        Me.Hab.NullText = ""
        Me.Hab.ReadOnly = True
        Me.Hab.Width = 105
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
        Me.Nom.Width = 266
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "  Descripción"
        Me.Des.MappingName = "aDes"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 253
        '
        'Pol
        '
        Me.Pol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Pol.Format = ""
        Me.Pol.FormatInfo = Nothing
        Me.Pol.HeaderText = "Póliza contable"
        Me.Pol.MappingName = "aPol"
        Me.Pol.NullText = ""
        Me.Pol.ReadOnly = True
        Me.Pol.Width = 85
        '
        'frmCxc_ConsultarAudCnt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1014, 651)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fraAud)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grdCdx2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.grdDoc2)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarAudCnt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Auditoria Erp a Contabilidad"
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.grdDoc2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAud.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
