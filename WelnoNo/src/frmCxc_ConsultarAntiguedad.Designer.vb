Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultarAntiguedad
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fraDiasRot As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents lblDocs As System.Windows.Forms.Label
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents Sal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Porc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents txtSel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmnuConGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuGpo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuSel As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSel As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents treinta As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents sesenta As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents noventa As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents masdenoventa As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lbl60 As System.Windows.Forms.Label
    Friend WithEvents lbl30 As System.Windows.Forms.Label
    Friend WithEvents lbl90 As System.Windows.Forms.Label
    Friend WithEvents lblm90 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblNomLoc As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLoc As System.Windows.Forms.TextBox
    Friend WithEvents cmnuLoc As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConLoc As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Vencido As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCliTot As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblSalTot As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblVenc As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents lblMov As System.Windows.Forms.Label
    Friend WithEvents Bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lblPorcTot As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grdIva As System.Windows.Forms.DataGrid
    Friend WithEvents lblPorVenc As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PorVenc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents chkEsp As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalcularToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents FiltrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkCom As System.Windows.Forms.CheckBox

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarAntiguedad))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.cmnuConCli = New System.Windows.Forms.ContextMenu
        Me.mniConCli = New System.Windows.Forms.MenuItem
        Me.lblSal = New System.Windows.Forms.Label
        Me.lbl60 = New System.Windows.Forms.Label
        Me.lbl30 = New System.Windows.Forms.Label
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
        Me.lbl90 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblm90 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblNomLoc = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtLoc = New System.Windows.Forms.TextBox
        Me.cmnuLoc = New System.Windows.Forms.ContextMenu
        Me.mnuConLoc = New System.Windows.Forms.MenuItem
        Me.chkCom = New System.Windows.Forms.CheckBox
        Me.lblCliTot = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblSalTot = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblVenc = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblDoc = New System.Windows.Forms.Label
        Me.lblMov = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.lblPorcTot = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPorVenc = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkEsp = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCli = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.grdIva = New System.Windows.Forms.DataGrid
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
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.grdDoc = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.Bw1 = New System.ComponentModel.BackgroundWorker
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CalcularToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Cli = New DataGridTextBoxColumnNoActiveCell
        Me.Nom = New DataGridTextBoxColumnNoActiveCell
        Me.Sal = New DataGridTextBoxColumnNoActiveCell
        Me.PorVenc = New DataGridTextBoxColumnNoActiveCell
        Me.Vencido = New DataGridTextBoxColumnNoActiveCell
        Me.Porc = New DataGridTextBoxColumnNoActiveCell
        Me.treinta = New DataGridTextBoxColumnNoActiveCell
        Me.sesenta = New DataGridTextBoxColumnNoActiveCell
        Me.noventa = New DataGridTextBoxColumnNoActiveCell
        Me.masdenoventa = New DataGridTextBoxColumnNoActiveCell
        Me.FiltrarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.fraDiasRot.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.imlToolBar.Images.SetKeyName(5, "StopControl3.bmp")
        Me.imlToolBar.Images.SetKeyName(6, "MSGBOX01.ICO")
        Me.imlToolBar.Images.SetKeyName(7, "StopControl.bmp")
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(157, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción ")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre"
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
        Me.lblSal.Location = New System.Drawing.Point(45, 24)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(84, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "0.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo")
        '
        'lbl60
        '
        Me.lbl60.Location = New System.Drawing.Point(418, 24)
        Me.lbl60.Name = "lbl60"
        Me.lbl60.Size = New System.Drawing.Size(80, 20)
        Me.lbl60.TabIndex = 110
        Me.lbl60.Text = "1.00"
        Me.lbl60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl60, "31 a 60 días")
        '
        'lbl30
        '
        Me.lbl30.Location = New System.Drawing.Point(338, 24)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(80, 20)
        Me.lbl30.TabIndex = 109
        Me.lbl30.Text = "1.00"
        Me.lbl30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl30, "1 a 30 días")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(45, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(418, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "31 a 60 días"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "31 a 60 días")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(338, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "1 a 30 días"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "1 a 30 días")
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
        Me.dtpFechaIni.Enabled = False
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
        Me.lblLoc.Location = New System.Drawing.Point(4, 8)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(41, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Cli"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de clientes")
        '
        'lblDocs
        '
        Me.lblDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocs.Location = New System.Drawing.Point(4, 24)
        Me.lblDocs.Name = "lblDocs"
        Me.lblDocs.Size = New System.Drawing.Size(41, 20)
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
        Me.PBar1.Size = New System.Drawing.Size(956, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.PBar1, "Calculando Saldos vencidos")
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
        'lbl90
        '
        Me.lbl90.Location = New System.Drawing.Point(498, 24)
        Me.lbl90.Name = "lbl90"
        Me.lbl90.Size = New System.Drawing.Size(80, 20)
        Me.lbl90.TabIndex = 115
        Me.lbl90.Text = "1.00"
        Me.lbl90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl90, "61 a 90 días")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(498, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "61 a 90 días"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label7, "61 a 90 días")
        '
        'lblm90
        '
        Me.lblm90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblm90.Location = New System.Drawing.Point(578, 24)
        Me.lblm90.Name = "lblm90"
        Me.lblm90.Size = New System.Drawing.Size(80, 20)
        Me.lblm90.TabIndex = 117
        Me.lblm90.Text = "1.00"
        Me.lblm90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblm90, "Mas de 90 días")
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(578, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "+ 90 días"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label8, "Mas de 90 días")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 16)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "Localización"
        Me.ToolTip1.SetToolTip(Me.Label9, "Localización")
        '
        'lblNomLoc
        '
        Me.lblNomLoc.Location = New System.Drawing.Point(32, 24)
        Me.lblNomLoc.Name = "lblNomLoc"
        Me.lblNomLoc.Size = New System.Drawing.Size(166, 20)
        Me.lblNomLoc.TabIndex = 148
        Me.lblNomLoc.Text = "LOC"
        Me.lblNomLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomLoc, "Localización")
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "L"
        Me.ToolTip1.SetToolTip(Me.Label10, "Localización")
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
        Me.mnuConLoc.Text = "&Consultar localizaciones"
        '
        'chkCom
        '
        Me.chkCom.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkCom.Location = New System.Drawing.Point(9, 8)
        Me.chkCom.Name = "chkCom"
        Me.chkCom.Size = New System.Drawing.Size(16, 32)
        Me.chkCom.TabIndex = 0
        Me.chkCom.Text = "C"
        Me.chkCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkCom, "Nombre comercial")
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
        'lblVenc
        '
        Me.lblVenc.ForeColor = System.Drawing.Color.Red
        Me.lblVenc.Location = New System.Drawing.Point(213, 24)
        Me.lblVenc.Name = "lblVenc"
        Me.lblVenc.Size = New System.Drawing.Size(84, 20)
        Me.lblVenc.TabIndex = 119
        Me.lblVenc.Text = "0.00"
        Me.lblVenc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblVenc, "Saldo Vencido Total")
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(213, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 16)
        Me.Label19.TabIndex = 118
        Me.Label19.Text = "Vencido"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label19, "Saldo Vencido Total")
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
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Red
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(106, 619)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(49, 31)
        Me.btnCancelar.TabIndex = 157
        Me.ToolTip1.SetToolTip(Me.btnCancelar, "Cancelar proceso")
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'lblPorcTot
        '
        Me.lblPorcTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcTot.Location = New System.Drawing.Point(297, 24)
        Me.lblPorcTot.Name = "lblPorcTot"
        Me.lblPorcTot.Size = New System.Drawing.Size(41, 20)
        Me.lblPorcTot.TabIndex = 120
        Me.lblPorcTot.Text = "1"
        Me.lblPorcTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPorcTot, "Porcentaje que representa el saldo del total")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(297, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 16)
        Me.Label17.TabIndex = 121
        Me.Label17.Text = "%"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label17, "Porcentaje que representa el saldo del total")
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
        Me.GroupBox8.Location = New System.Drawing.Point(8, 512)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(220, 48)
        Me.GroupBox8.TabIndex = 154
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
        'lblPorVenc
        '
        Me.lblPorVenc.ForeColor = System.Drawing.Color.Red
        Me.lblPorVenc.Location = New System.Drawing.Point(129, 24)
        Me.lblPorVenc.Name = "lblPorVenc"
        Me.lblPorVenc.Size = New System.Drawing.Size(84, 20)
        Me.lblPorVenc.TabIndex = 123
        Me.lblPorVenc.Text = "0.00"
        Me.lblPorVenc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPorVenc, "Saldo por Vencer Total")
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(129, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 16)
        Me.Label21.TabIndex = 122
        Me.Label21.Text = "Por Vencer"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label21, "Saldo por Vencer Total")
        '
        'chkEsp
        '
        Me.chkEsp.Location = New System.Drawing.Point(256, 619)
        Me.chkEsp.Name = "chkEsp"
        Me.chkEsp.Size = New System.Drawing.Size(71, 16)
        Me.chkEsp.TabIndex = 159
        Me.chkEsp.Text = "Especial"
        Me.ToolTip1.SetToolTip(Me.chkEsp, "Reporte especial")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(779, 562)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(944, 460)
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
        Me.grdCli.Size = New System.Drawing.Size(928, 444)
        Me.grdCli.TabIndex = 57
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cli, Me.Nom, Me.Sal, Me.PorVenc, Me.Vencido, Me.Porc, Me.treinta, Me.sesenta, Me.noventa, Me.masdenoventa})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabCli"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'grdIva
        '
        Me.grdIva.CaptionForeColor = System.Drawing.Color.White
        Me.grdIva.DataMember = ""
        Me.grdIva.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIva.Location = New System.Drawing.Point(182, 635)
        Me.grdIva.Name = "grdIva"
        Me.grdIva.ReadOnly = True
        Me.grdIva.Size = New System.Drawing.Size(26, 11)
        Me.grdIva.TabIndex = 158
        Me.grdIva.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.grdIva.Visible = False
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
        Me.GroupBox3.Location = New System.Drawing.Point(256, 562)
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
        Me.GroupBox4.Controls.Add(Me.lblPorVenc)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.lblPorcTot)
        Me.GroupBox4.Controls.Add(Me.lblVenc)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.lblm90)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.lblDocs)
        Me.GroupBox4.Controls.Add(Me.lblLoc)
        Me.GroupBox4.Controls.Add(Me.lblSal)
        Me.GroupBox4.Controls.Add(Me.lbl60)
        Me.GroupBox4.Controls.Add(Me.lbl30)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.lbl90)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(286, 512)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(666, 48)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        '
        'fraDiasRot
        '
        Me.fraDiasRot.Controls.Add(Me.txtImp)
        Me.fraDiasRot.Controls.Add(Me.cmbSigno)
        Me.fraDiasRot.Controls.Add(Me.Label33)
        Me.fraDiasRot.Location = New System.Drawing.Point(8, 562)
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
        Me.fraFec.Location = New System.Drawing.Point(334, 562)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(191, 48)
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
        Me.GroupBox5.Location = New System.Drawing.Point(162, 562)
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
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.lblNomLoc)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.txtLoc)
        Me.GroupBox7.Location = New System.Drawing.Point(569, 562)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(204, 48)
        Me.GroupBox7.TabIndex = 151
        Me.GroupBox7.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkCom)
        Me.GroupBox6.Location = New System.Drawing.Point(531, 562)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(32, 48)
        Me.GroupBox6.TabIndex = 152
        Me.GroupBox6.TabStop = False
        '
        'grdDoc
        '
        Me.grdDoc.DataMember = ""
        Me.grdDoc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc.Location = New System.Drawing.Point(164, 621)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.ReadOnly = True
        Me.grdDoc.Size = New System.Drawing.Size(12, 27)
        Me.grdDoc.TabIndex = 153
        Me.grdDoc.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.grdDoc.Visible = False
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdDoc
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabDoc"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'Bw1
        '
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2, Me.CalcularToolStripButton1, Me.FiltrarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(956, 44)
        Me.ToolStrip1.TabIndex = 209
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
        Me.PicLogo.Location = New System.Drawing.Point(16, 628)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 210
        Me.PicLogo.TabStop = False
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
        Me.Nom.Width = 222
        '
        'Sal
        '
        Me.Sal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sal.Format = "#,##0.00"
        Me.Sal.FormatInfo = Nothing
        Me.Sal.HeaderText = "Saldo  Final  ."
        Me.Sal.MappingName = "aSal"
        Me.Sal.NullText = ""
        Me.Sal.ReadOnly = True
        Me.Sal.Width = 85
        '
        'PorVenc
        '
        Me.PorVenc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorVenc.Format = "#,##0.00"
        Me.PorVenc.FormatInfo = Nothing
        Me.PorVenc.HeaderText = "Por Vencer  ."
        Me.PorVenc.MappingName = "aPorVenc"
        Me.PorVenc.NullText = ""
        Me.PorVenc.ReadOnly = True
        Me.PorVenc.Width = 85
        '
        'Vencido
        '
        Me.Vencido.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Vencido.Format = "#,##0.00"
        Me.Vencido.FormatInfo = Nothing
        Me.Vencido.HeaderText = "Vencido  ."
        Me.Vencido.MappingName = "aVen"
        Me.Vencido.NullText = ""
        Me.Vencido.ReadOnly = True
        Me.Vencido.Width = 85
        '
        'Porc
        '
        Me.Porc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Porc.Format = "##0.0"
        Me.Porc.FormatInfo = Nothing
        Me.Porc.HeaderText = "%  ."
        Me.Porc.MappingName = "aPor"
        Me.Porc.NullText = ""
        Me.Porc.ReadOnly = True
        Me.Porc.Width = 50
        '
        'treinta
        '
        Me.treinta.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.treinta.Format = "#,##0.00"
        Me.treinta.FormatInfo = Nothing
        Me.treinta.HeaderText = "1 - 30 dias  ."
        Me.treinta.MappingName = "a30"
        Me.treinta.NullText = ""
        Me.treinta.ReadOnly = True
        Me.treinta.Width = 85
        '
        'sesenta
        '
        Me.sesenta.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.sesenta.Format = "#,##0.00"
        Me.sesenta.FormatInfo = Nothing
        Me.sesenta.HeaderText = "31 - 60 dias  ."
        Me.sesenta.MappingName = "a60"
        Me.sesenta.NullText = ""
        Me.sesenta.ReadOnly = True
        Me.sesenta.Width = 85
        '
        'noventa
        '
        Me.noventa.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.noventa.Format = "#,##0.00"
        Me.noventa.FormatInfo = Nothing
        Me.noventa.HeaderText = "61 - 90  dias  ."
        Me.noventa.MappingName = "a90"
        Me.noventa.NullText = ""
        Me.noventa.ReadOnly = True
        Me.noventa.Width = 85
        '
        'masdenoventa
        '
        Me.masdenoventa.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.masdenoventa.Format = "#,##0.00"
        Me.masdenoventa.FormatInfo = Nothing
        Me.masdenoventa.HeaderText = "+ 90 dias  ."
        Me.masdenoventa.MappingName = "aM90"
        Me.masdenoventa.NullText = ""
        Me.masdenoventa.ReadOnly = True
        Me.masdenoventa.Width = 85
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
        'frmCxc_ConsultarAntiguedad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(956, 668)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkEsp)
        Me.Controls.Add(Me.grdIva)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grdDoc)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.fraDiasRot)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarAntiguedad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Antiguedad de Saldos"
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.fraDiasRot.ResumeLayout(False)
        Me.fraDiasRot.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
