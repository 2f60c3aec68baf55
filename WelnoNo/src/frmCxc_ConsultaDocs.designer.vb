Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultaDocs
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultaDocs))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.lblExiTit = New System.Windows.Forms.Label
        Me.lblImp = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblDias = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblSaldo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblCli = New System.Windows.Forms.Label
        Me.lblNomCli = New System.Windows.Forms.Label
        Me.lblDoc = New System.Windows.Forms.Label
        Me.lblNum = New System.Windows.Forms.Label
        Me.lblFec = New System.Windows.Forms.Label
        Me.lblVen = New System.Windows.Forms.Label
        Me.lblPagos = New System.Windows.Forms.Label
        Me.lblImporte = New System.Windows.Forms.Label
        Me.txtPag = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmnuGpo = New System.Windows.Forms.ContextMenu
        Me.mnuConGpo = New System.Windows.Forms.MenuItem
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblGpo = New System.Windows.Forms.Label
        Me.radTod = New System.Windows.Forms.RadioButton
        Me.radTot = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdDoc = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DocCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.NumCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Ref = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.FecCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.VencCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.ImpCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.AboCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.SalCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.DiaCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.PagCp = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.fraDiasRot = New System.Windows.Forms.GroupBox
        Me.fraFec = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lblPagNA = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.fraDiasRot.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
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
        Me.Label13.Text = "Pagos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de cargos")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(40, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Importe"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "Total de abonos")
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
        Me.lblLoc.Size = New System.Drawing.Size(32, 16)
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
        Me.lblDocs.Size = New System.Drawing.Size(32, 20)
        Me.lblDocs.TabIndex = 113
        Me.lblDocs.Text = "1"
        Me.lblDocs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDocs, "Numero de documentos")
        '
        'lblExiTit
        '
        Me.lblExiTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExiTit.Location = New System.Drawing.Point(272, 8)
        Me.lblExiTit.Name = "lblExiTit"
        Me.lblExiTit.Size = New System.Drawing.Size(80, 16)
        Me.lblExiTit.TabIndex = 108
        Me.lblExiTit.Text = "Importe"
        Me.lblExiTit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblExiTit, "Importe del documento")
        '
        'lblImp
        '
        Me.lblImp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblImp.Location = New System.Drawing.Point(272, 24)
        Me.lblImp.Name = "lblImp"
        Me.lblImp.Size = New System.Drawing.Size(80, 20)
        Me.lblImp.TabIndex = 107
        Me.lblImp.Text = "9,999,999.99"
        Me.lblImp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblImp, "Importe del documento")
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(584, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 16)
        Me.Label27.TabIndex = 102
        Me.Label27.Text = "Pago"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label27, "Pago")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Fecha"
        Me.ToolTip1.SetToolTip(Me.Label2, "Fecha del documento")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(352, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 98
        Me.Label17.Text = "Pagos"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label17, "Pagos realizados al documento")
        '
        'lblDias
        '
        Me.lblDias.Location = New System.Drawing.Point(512, 24)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(40, 20)
        Me.lblDias.TabIndex = 3
        Me.lblDias.Text = "999"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDias, "Dias de vencimiento")
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(512, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 16)
        Me.Label26.TabIndex = 96
        Me.Label26.Text = "Dias"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label26, "Dias de vencimiento")
        '
        'lblSaldo
        '
        Me.lblSaldo.Location = New System.Drawing.Point(432, 24)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(80, 20)
        Me.lblSaldo.TabIndex = 110
        Me.lblSaldo.Text = "9,999,999.99"
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSaldo, "Saldo actual")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(432, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "Saldo actual"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label4, "Saldo actual")
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(200, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Vencimiento"
        Me.ToolTip1.SetToolTip(Me.Label5, "Fecha de vencimiento")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(96, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Num"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label6, "Descripción del insumo o básico")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Documento"
        Me.ToolTip1.SetToolTip(Me.Label7, "Descripción del insumo o básico")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "Cliente"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "Proveedor")
        '
        'lblCli
        '
        Me.lblCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCli.Location = New System.Drawing.Point(88, 8)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(48, 20)
        Me.lblCli.TabIndex = 116
        Me.lblCli.Text = "99999"
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCli, "Numero de cliente")
        '
        'lblNomCli
        '
        Me.lblNomCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCli.Location = New System.Drawing.Point(144, 8)
        Me.lblNomCli.Name = "lblNomCli"
        Me.lblNomCli.Size = New System.Drawing.Size(528, 20)
        Me.lblNomCli.TabIndex = 117
        Me.lblNomCli.Text = "EMPRESA EJEMPLO SA DE CV"
        Me.lblNomCli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCli, "Nombre del cliente")
        '
        'lblDoc
        '
        Me.lblDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDoc.Location = New System.Drawing.Point(16, 24)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(80, 20)
        Me.lblDoc.TabIndex = 115
        Me.lblDoc.Text = "1234567890"
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDoc, "Documento")
        '
        'lblNum
        '
        Me.lblNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNum.Location = New System.Drawing.Point(96, 24)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(32, 20)
        Me.lblNum.TabIndex = 116
        Me.lblNum.Text = "999"
        Me.lblNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblNum, "Numero")
        '
        'lblFec
        '
        Me.lblFec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFec.Location = New System.Drawing.Point(128, 24)
        Me.lblFec.Name = "lblFec"
        Me.lblFec.Size = New System.Drawing.Size(72, 20)
        Me.lblFec.TabIndex = 117
        Me.lblFec.Text = "25/12/2009"
        Me.lblFec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblFec, "Fecha del documento")
        '
        'lblVen
        '
        Me.lblVen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVen.Location = New System.Drawing.Point(200, 24)
        Me.lblVen.Name = "lblVen"
        Me.lblVen.Size = New System.Drawing.Size(72, 20)
        Me.lblVen.TabIndex = 118
        Me.lblVen.Text = "25/12/2009"
        Me.lblVen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblVen, "Fecha de vencimiento")
        '
        'lblPagos
        '
        Me.lblPagos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPagos.Location = New System.Drawing.Point(352, 24)
        Me.lblPagos.Name = "lblPagos"
        Me.lblPagos.Size = New System.Drawing.Size(80, 20)
        Me.lblPagos.TabIndex = 119
        Me.lblPagos.Text = "9,999,999.99"
        Me.lblPagos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPagos, "Pagos realizados al documento")
        '
        'lblImporte
        '
        Me.lblImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblImporte.Location = New System.Drawing.Point(680, 8)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.Size = New System.Drawing.Size(88, 20)
        Me.lblImporte.TabIndex = 118
        Me.lblImporte.Text = "9,999,999.99"
        Me.lblImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblImporte, "Importe del pago")
        '
        'txtPag
        '
        Me.txtPag.Location = New System.Drawing.Point(584, 24)
        Me.txtPag.Name = "txtPag"
        Me.txtPag.Size = New System.Drawing.Size(88, 20)
        Me.txtPag.TabIndex = 120
        Me.txtPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtPag, "Importe del pago")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(680, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Falta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label3, "Falta por aplicar")
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(680, 24)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(88, 20)
        Me.lblTotal.TabIndex = 121
        Me.lblTotal.Text = "9,999,999.99"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotal, "Falta por aplicar")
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
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 151
        Me.Label9.Text = "Localización"
        Me.ToolTip1.SetToolTip(Me.Label9, "Localización")
        '
        'lblGpo
        '
        Me.lblGpo.Location = New System.Drawing.Point(32, 24)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(120, 20)
        Me.lblGpo.TabIndex = 150
        Me.lblGpo.Text = "LOC"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Localización")
        '
        'radTod
        '
        Me.radTod.AutoSize = True
        Me.radTod.Location = New System.Drawing.Point(561, 10)
        Me.radTod.Name = "radTod"
        Me.radTod.Size = New System.Drawing.Size(14, 13)
        Me.radTod.TabIndex = 123
        Me.radTod.TabStop = True
        Me.ToolTip1.SetToolTip(Me.radTod, "Referencia: Aplicar a todos los tickets de la factura")
        Me.radTod.UseVisualStyleBackColor = True
        '
        'radTot
        '
        Me.radTot.AutoSize = True
        Me.radTot.Location = New System.Drawing.Point(561, 27)
        Me.radTot.Name = "radTot"
        Me.radTot.Size = New System.Drawing.Size(14, 13)
        Me.radTot.TabIndex = 124
        Me.radTot.TabStop = True
        Me.ToolTip1.SetToolTip(Me.radTot, "Ticket: Aplicar saldo al clic")
        Me.radTot.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdDoc)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 127)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 433)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdDoc
        '
        Me.grdDoc.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdDoc.CaptionForeColor = System.Drawing.Color.Blue
        Me.grdDoc.CaptionVisible = False
        Me.grdDoc.DataMember = ""
        Me.grdDoc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc.Location = New System.Drawing.Point(8, 8)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.ReadOnly = True
        Me.grdDoc.Size = New System.Drawing.Size(760, 420)
        Me.grdDoc.TabIndex = 57
        Me.grdDoc.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdDoc
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DocCp, Me.NumCp, Me.Ref, Me.FecCp, Me.VencCp, Me.ImpCp, Me.AboCp, Me.SalCp, Me.DiaCp, Me.PagCp})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabDoc"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'DocCp
        '
        Me.DocCp.Format = ""
        Me.DocCp.FormatInfo = Nothing
        Me.DocCp.HeaderText = "   Doc"
        Me.DocCp.MappingName = "aDoc"
        Me.DocCp.NullText = ""
        Me.DocCp.ReadOnly = True
        Me.DocCp.Width = 80
        '
        'NumCp
        '
        Me.NumCp.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumCp.Format = ""
        Me.NumCp.FormatInfo = Nothing
        Me.NumCp.HeaderText = "Num"
        Me.NumCp.MappingName = "aNum"
        Me.NumCp.NullText = ""
        Me.NumCp.ReadOnly = True
        Me.NumCp.Width = 30
        '
        'Ref
        '
        Me.Ref.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ref.Format = ""
        Me.Ref.FormatInfo = Nothing
        Me.Ref.HeaderText = "Ref  ."
        Me.Ref.MappingName = "aRef"
        Me.Ref.NullText = ""
        Me.Ref.ReadOnly = True
        Me.Ref.Width = 80
        '
        'FecCp
        '
        Me.FecCp.Format = ""
        Me.FecCp.FormatInfo = Nothing
        Me.FecCp.HeaderText = "Fecha"
        Me.FecCp.MappingName = "aFec"
        Me.FecCp.NullText = ""
        Me.FecCp.ReadOnly = True
        Me.FecCp.Width = 70
        '
        'VencCp
        '
        Me.VencCp.Format = ""
        Me.VencCp.FormatInfo = Nothing
        Me.VencCp.HeaderText = "Vence"
        Me.VencCp.MappingName = "aVen"
        Me.VencCp.NullText = ""
        Me.VencCp.ReadOnly = True
        Me.VencCp.Width = 70
        '
        'ImpCp
        '
        Me.ImpCp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ImpCp.Format = "#,##0.00"
        Me.ImpCp.FormatInfo = Nothing
        Me.ImpCp.HeaderText = "Importe  ."
        Me.ImpCp.MappingName = "aImp"
        Me.ImpCp.NullText = ""
        Me.ImpCp.ReadOnly = True
        Me.ImpCp.Width = 95
        '
        'AboCp
        '
        Me.AboCp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.AboCp.Format = "#,##0.00"
        Me.AboCp.FormatInfo = Nothing
        Me.AboCp.HeaderText = "Pagos  ."
        Me.AboCp.MappingName = "aAbo"
        Me.AboCp.NullText = ""
        Me.AboCp.ReadOnly = True
        Me.AboCp.Width = 95
        '
        'SalCp
        '
        Me.SalCp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.SalCp.Format = "#,##0.00"
        Me.SalCp.FormatInfo = Nothing
        Me.SalCp.HeaderText = "Saldo  ."
        Me.SalCp.MappingName = "aSal"
        Me.SalCp.NullText = ""
        Me.SalCp.ReadOnly = True
        Me.SalCp.Width = 95
        '
        'DiaCp
        '
        Me.DiaCp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DiaCp.Format = ""
        Me.DiaCp.FormatInfo = Nothing
        Me.DiaCp.HeaderText = "Dias  ."
        Me.DiaCp.MappingName = "aDia"
        Me.DiaCp.NullText = ""
        Me.DiaCp.ReadOnly = True
        Me.DiaCp.Width = 38
        '
        'PagCp
        '
        Me.PagCp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PagCp.Format = "#,##0.00"
        Me.PagCp.FormatInfo = Nothing
        Me.PagCp.HeaderText = "Pago  ."
        Me.PagCp.MappingName = "aPago"
        Me.PagCp.NullText = ""
        Me.PagCp.ReadOnly = True
        Me.PagCp.Width = 91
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
        Me.GroupBox4.Location = New System.Drawing.Point(496, 568)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(288, 48)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        '
        'fraDiasRot
        '
        Me.fraDiasRot.Controls.Add(Me.txtImp)
        Me.fraDiasRot.Controls.Add(Me.cmbSigno)
        Me.fraDiasRot.Controls.Add(Me.Label33)
        Me.fraDiasRot.Location = New System.Drawing.Point(168, 568)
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
        Me.fraFec.Location = New System.Drawing.Point(304, 568)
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
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.radTot)
        Me.GroupBox9.Controls.Add(Me.radTod)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.lblTotal)
        Me.GroupBox9.Controls.Add(Me.txtPag)
        Me.GroupBox9.Controls.Add(Me.lblPagos)
        Me.GroupBox9.Controls.Add(Me.lblVen)
        Me.GroupBox9.Controls.Add(Me.lblFec)
        Me.GroupBox9.Controls.Add(Me.lblNum)
        Me.GroupBox9.Controls.Add(Me.lblDoc)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.lblSaldo)
        Me.GroupBox9.Controls.Add(Me.lblExiTit)
        Me.GroupBox9.Controls.Add(Me.lblImp)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.lblDias)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 79)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(776, 48)
        Me.GroupBox9.TabIndex = 71
        Me.GroupBox9.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblImporte)
        Me.GroupBox2.Controls.Add(Me.lblNomCli)
        Me.GroupBox2.Controls.Add(Me.lblCli)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(776, 32)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.lblGpo)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.txtGpo)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 568)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox7.TabIndex = 149
        Me.GroupBox7.TabStop = False
        '
        'lblPagNA
        '
        Me.lblPagNA.AutoSize = True
        Me.lblPagNA.ForeColor = System.Drawing.Color.Red
        Me.lblPagNA.Location = New System.Drawing.Point(501, 643)
        Me.lblPagNA.Name = "lblPagNA"
        Me.lblPagNA.Size = New System.Drawing.Size(241, 13)
        Me.lblPagNA.TabIndex = 150
        Me.lblPagNA.Text = "3 pagos no aplicados a documentos por 2,545.00"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 634)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 204
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(791, 44)
        Me.ToolStrip1.TabIndex = 205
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
        'frmCxc_ConsultaDocs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(791, 668)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.lblPagNA)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.fraDiasRot)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultaDocs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Documentos"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.fraDiasRot.ResumeLayout(False)
        Me.fraDiasRot.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents Doc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Imp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Num As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Abo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sals As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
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
    Friend WithEvents Dias As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Venc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DocP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NumP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FechP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents VencP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Prv As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents impP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents aboP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents salP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DiasP As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DocCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NumCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents VenCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ImpCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents AboCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents SalCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DiaCH As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Pago As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblExiTit As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblImp As System.Windows.Forms.Label
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents lblSaldo As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents lblFec As System.Windows.Forms.Label
    Friend WithEvents lblVen As System.Windows.Forms.Label
    Friend WithEvents lblPagos As System.Windows.Forms.Label
    Friend WithEvents lblImporte As System.Windows.Forms.Label
    Friend WithEvents txtPag As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents DocCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NumCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents VencCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ImpCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents AboCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents SalCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DiaCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PagCp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents lblNomCli As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents cmnuGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Ref As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents radTot As System.Windows.Forms.RadioButton
    Friend WithEvents radTod As System.Windows.Forms.RadioButton
    Friend WithEvents lblPagNA As System.Windows.Forms.Label
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblGpo As System.Windows.Forms.Label
End Class
End Namespace
