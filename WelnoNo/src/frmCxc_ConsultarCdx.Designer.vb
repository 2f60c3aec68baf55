Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultarCdx
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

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
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents Doc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Imp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Num As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents Abo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sals As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents fraDiasRot As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Venc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Des As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMov As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbRep As System.Windows.Forms.ComboBox
    Friend WithEvents gbOrd As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radNum As System.Windows.Forms.RadioButton
    Friend WithEvents radNom As System.Windows.Forms.RadioButton
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox
    Friend WithEvents gbRep As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents fraDoc As System.Windows.Forms.GroupBox
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents cmnuDoc As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConDoc As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRec As System.Windows.Forms.CheckBox
    Friend WithEvents Pol As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents cmnuGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblTotCli As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents lblMovs As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblSalTot As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDoc As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents FiltrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkE As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarCdx))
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
        Me.lblMov = New System.Windows.Forms.Label()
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblGpo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGpo = New System.Windows.Forms.TextBox()
        Me.cmnuGpo = New System.Windows.Forms.ContextMenu()
        Me.mnuConGpo = New System.Windows.Forms.MenuItem()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblDoc = New System.Windows.Forms.Label()
        Me.lblMovs = New System.Windows.Forms.Label()
        Me.lblTotCli = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblSalTot = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkDoc = New System.Windows.Forms.CheckBox()
        Me.chkE = New System.Windows.Forms.CheckBox()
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
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.FiltrarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.Doc = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Num = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Fec = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Venc = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Imp = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Abo = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Sals = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Cli = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Nom = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Des = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Pol = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.GroupBox9.SuspendLayout()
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
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(160, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Búsqueda por nombre del cliente")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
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
        'cmbSigno
        '
        Me.cmbSigno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSigno.ItemHeight = 13
        Me.cmbSigno.Items.AddRange(New Object() {"", ">", "<", "=", ">=", "<="})
        Me.cmbSigno.Location = New System.Drawing.Point(4, 24)
        Me.cmbSigno.Name = "cmbSigno"
        Me.cmbSigno.Size = New System.Drawing.Size(40, 21)
        Me.cmbSigno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbSigno, "Signo de comparación")
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(4, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120, 16)
        Me.Label33.TabIndex = 150
        Me.Label33.Text = "Filtrar por Cargos"
        Me.ToolTip1.SetToolTip(Me.Label33, "Filtrar por cargos")
        '
        'txtImp
        '
        Me.txtImp.Location = New System.Drawing.Point(44, 24)
        Me.txtImp.MaxLength = 12
        Me.txtImp.Name = "txtImp"
        Me.txtImp.Size = New System.Drawing.Size(80, 20)
        Me.txtImp.TabIndex = 151
        Me.txtImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImp, "Importe a filtrar")
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(4, 24)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaIni.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.dtpFechaIni, "Fecha inicial")
        Me.dtpFechaIni.Value = New Date(2000, 1, 1, 10, 39, 0, 0)
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(92, 24)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaFin.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.dtpFechaFin, "Fecha final")
        Me.dtpFechaFin.Value = New Date(2099, 12, 31, 17, 8, 0, 0)
        '
        'lblMov
        '
        Me.lblMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMov.Location = New System.Drawing.Point(3, 24)
        Me.lblMov.Name = "lblMov"
        Me.lblMov.Size = New System.Drawing.Size(40, 20)
        Me.lblMov.TabIndex = 113
        Me.lblMov.Text = "1"
        Me.lblMov.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblMov, "Numero de movimientos")
        '
        'lblLoc
        '
        Me.lblLoc.Location = New System.Drawing.Point(3, 8)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(40, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Movs"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de movimientos")
        '
        'lblSal
        '
        Me.lblSal.Location = New System.Drawing.Point(220, 24)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(89, 20)
        Me.lblSal.TabIndex = 111
        Me.lblSal.Text = "1.00"
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSal, "Saldo del período")
        '
        'lblAbo
        '
        Me.lblAbo.Location = New System.Drawing.Point(132, 24)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(89, 20)
        Me.lblAbo.TabIndex = 110
        Me.lblAbo.Text = "1.00"
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAbo, "Total de abonos")
        '
        'lblCar
        '
        Me.lblCar.Location = New System.Drawing.Point(43, 24)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(89, 20)
        Me.lblCar.TabIndex = 109
        Me.lblCar.Text = "1.00"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblCar, "Total de cargos")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(220, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 16)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Saldo"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo del período")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(132, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 16)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Abonos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label13, "Total de abonos")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(43, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 16)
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
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Filtrar por saldo")
        '
        'radNum
        '
        Me.radNum.Checked = True
        Me.radNum.Location = New System.Drawing.Point(5, 26)
        Me.radNum.Name = "radNum"
        Me.radNum.Size = New System.Drawing.Size(32, 16)
        Me.radNum.TabIndex = 69
        Me.radNum.TabStop = True
        Me.radNum.Text = "#"
        Me.ToolTip1.SetToolTip(Me.radNum, "Ordenado por número")
        '
        'radNom
        '
        Me.radNom.Location = New System.Drawing.Point(37, 26)
        Me.radNom.Name = "radNom"
        Me.radNom.Size = New System.Drawing.Size(32, 16)
        Me.radNom.TabIndex = 141
        Me.radNom.Text = "N"
        Me.ToolTip1.SetToolTip(Me.radNom, "Ordenado por nombre")
        '
        'chkRep
        '
        Me.chkRep.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkRep.Location = New System.Drawing.Point(6, 9)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(33, 31)
        Me.chkRep.TabIndex = 141
        Me.chkRep.Text = "Sub"
        Me.chkRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.chkRec.Location = New System.Drawing.Point(6, 9)
        Me.chkRec.Name = "chkRec"
        Me.chkRec.Size = New System.Drawing.Size(36, 31)
        Me.chkRec.TabIndex = 141
        Me.chkRec.Text = "Rec"
        Me.chkRec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRec, "Imprimir recibo de pago")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 16)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "Localización"
        Me.ToolTip1.SetToolTip(Me.Label9, "Localización")
        '
        'lblGpo
        '
        Me.lblGpo.Location = New System.Drawing.Point(32, 24)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(165, 20)
        Me.lblGpo.TabIndex = 148
        Me.lblGpo.Text = "loc"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Localización")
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
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(5, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 151
        Me.Label15.Text = "Tipo"
        Me.ToolTip1.SetToolTip(Me.Label15, "Tipo de movimiento")
        '
        'cmbTipo
        '
        Me.cmbTipo.Items.AddRange(New Object() {"Cargos", "Abonos", "Todos"})
        Me.cmbTipo.Location = New System.Drawing.Point(5, 24)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(64, 21)
        Me.cmbTipo.TabIndex = 0
        Me.cmbTipo.Tag = ""
        Me.ToolTip1.SetToolTip(Me.cmbTipo, "Tipo de movimiento")
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.lblDoc)
        Me.GroupBox9.Controls.Add(Me.lblMovs)
        Me.GroupBox9.Controls.Add(Me.lblTotCli)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.lblSalTot)
        Me.GroupBox9.Controls.Add(Me.Label22)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 556)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(210, 48)
        Me.GroupBox9.TabIndex = 155
        Me.GroupBox9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox9, "Información de la Base de Datos de Cuentas por Cobrar")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 16)
        Me.Label16.TabIndex = 157
        Me.Label16.Text = "Cli"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label16, "Total de clientes")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(131, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 16)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "Docs"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label17, "Número de Documentos")
        '
        'lblDoc
        '
        Me.lblDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoc.Location = New System.Drawing.Point(131, 24)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(41, 20)
        Me.lblDoc.TabIndex = 155
        Me.lblDoc.Text = "999999"
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDoc, "Número de Documentos")
        '
        'lblMovs
        '
        Me.lblMovs.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMovs.Location = New System.Drawing.Point(171, 24)
        Me.lblMovs.Name = "lblMovs"
        Me.lblMovs.Size = New System.Drawing.Size(38, 20)
        Me.lblMovs.TabIndex = 113
        Me.lblMovs.Text = "99999"
        Me.lblMovs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblMovs, "Total de movimientos")
        '
        'lblTotCli
        '
        Me.lblTotCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotCli.Location = New System.Drawing.Point(3, 24)
        Me.lblTotCli.Name = "lblTotCli"
        Me.lblTotCli.Size = New System.Drawing.Size(41, 20)
        Me.lblTotCli.TabIndex = 156
        Me.lblTotCli.Text = "999999"
        Me.lblTotCli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTotCli, "Total de clientes")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(172, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 16)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "Movs"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label18, "Número de clientes")
        '
        'lblSalTot
        '
        Me.lblSalTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalTot.Location = New System.Drawing.Point(47, 24)
        Me.lblSalTot.Name = "lblSalTot"
        Me.lblSalTot.Size = New System.Drawing.Size(84, 20)
        Me.lblSalTot.TabIndex = 111
        Me.lblSalTot.Text = "99,999,999.99"
        Me.lblSalTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSalTot, "Saldo Total")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(47, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 16)
        Me.Label22.TabIndex = 108
        Me.Label22.Text = "Saldo Total"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label22, "Saldo Total")
        '
        'chkDoc
        '
        Me.chkDoc.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkDoc.Location = New System.Drawing.Point(10, 8)
        Me.chkDoc.Name = "chkDoc"
        Me.chkDoc.Size = New System.Drawing.Size(32, 35)
        Me.chkDoc.TabIndex = 141
        Me.chkDoc.Text = "Doc"
        Me.ToolTip1.SetToolTip(Me.chkDoc, "Sólo totales por documento")
        '
        'chkE
        '
        Me.chkE.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkE.Location = New System.Drawing.Point(103, 615)
        Me.chkE.Name = "chkE"
        Me.chkE.Size = New System.Drawing.Size(32, 35)
        Me.chkE.TabIndex = 217
        Me.chkE.Text = "e"
        Me.chkE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkE, "Reporte especial")
        Me.chkE.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(826, 608)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdDoc)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(998, 502)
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
        Me.grdDoc.Size = New System.Drawing.Size(978, 486)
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
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCli)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(445, 607)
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
        Me.fraDiasRot.Location = New System.Drawing.Point(220, 557)
        Me.fraDiasRot.Name = "fraDiasRot"
        Me.fraDiasRot.Size = New System.Drawing.Size(128, 48)
        Me.fraDiasRot.TabIndex = 137
        Me.fraDiasRot.TabStop = False
        Me.fraDiasRot.Visible = False
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label11)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Location = New System.Drawing.Point(498, 556)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(182, 48)
        Me.fraFec.TabIndex = 138
        Me.fraFec.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "De fecha"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(92, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "A fecha"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblMov)
        Me.GroupBox4.Controls.Add(Me.lblLoc)
        Me.GroupBox4.Controls.Add(Me.lblSal)
        Me.GroupBox4.Controls.Add(Me.lblAbo)
        Me.GroupBox4.Controls.Add(Me.lblCar)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(689, 556)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(312, 48)
        Me.GroupBox4.TabIndex = 139
        Me.GroupBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.cmbRep)
        Me.GroupBox6.Location = New System.Drawing.Point(196, 608)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox6.TabIndex = 144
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
        Me.gbOrd.Location = New System.Drawing.Point(351, 556)
        Me.gbOrd.Name = "gbOrd"
        Me.gbOrd.Size = New System.Drawing.Size(70, 48)
        Me.gbOrd.TabIndex = 145
        Me.gbOrd.TabStop = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(4, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Ordenado"
        '
        'gbRep
        '
        Me.gbRep.Controls.Add(Me.chkRep)
        Me.gbRep.Location = New System.Drawing.Point(338, 607)
        Me.gbRep.Name = "gbRep"
        Me.gbRep.Size = New System.Drawing.Size(48, 48)
        Me.gbRep.TabIndex = 146
        Me.gbRep.TabStop = False
        '
        'fraDoc
        '
        Me.fraDoc.Controls.Add(Me.txtDoc)
        Me.fraDoc.Controls.Add(Me.Label7)
        Me.fraDoc.Location = New System.Drawing.Point(520, 607)
        Me.fraDoc.Name = "fraDoc"
        Me.fraDoc.Size = New System.Drawing.Size(88, 48)
        Me.fraDoc.TabIndex = 1
        Me.fraDoc.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkRec)
        Me.GroupBox5.Location = New System.Drawing.Point(391, 607)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(48, 48)
        Me.GroupBox5.TabIndex = 148
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.lblGpo)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.txtGpo)
        Me.GroupBox7.Location = New System.Drawing.Point(614, 607)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(206, 48)
        Me.GroupBox7.TabIndex = 149
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.cmbTipo)
        Me.GroupBox8.Location = New System.Drawing.Point(424, 556)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(72, 48)
        Me.GroupBox8.TabIndex = 150
        Me.GroupBox8.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.chkDoc)
        Me.GroupBox10.Location = New System.Drawing.Point(142, 608)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(48, 48)
        Me.GroupBox10.TabIndex = 156
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2, Me.FiltrarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 44)
        Me.ToolStrip1.TabIndex = 215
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
        Me.PicLogo.Location = New System.Drawing.Point(8, 637)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 216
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
        Me.Venc.HeaderText = "Vencimiento  ."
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
        Me.Imp.Width = 95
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
        Me.Abo.Width = 95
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
        Me.Sals.Width = 95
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
        Me.Nom.HeaderText = "Nombre del cliente"
        Me.Nom.MappingName = "aNom"
        Me.Nom.NullText = ""
        Me.Nom.ReadOnly = True
        Me.Nom.Width = 272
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
        Me.Pol.HeaderText = "Póliza contable"
        Me.Pol.MappingName = "aPol"
        Me.Pol.NullText = ""
        Me.Pol.ReadOnly = True
        Me.Pol.Width = 85
        '
        'frmCxc_ConsultarCdx
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1014, 668)
        Me.Controls.Add(Me.chkE)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.fraDoc)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.gbRep)
        Me.Controls.Add(Me.gbOrd)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.fraDiasRot)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarCdx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Movimientos"
        Me.GroupBox9.ResumeLayout(False)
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
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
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
