Namespace WelnoNo
Partial Class frmCxc_ConsultaClientes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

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
    Friend WithEvents Nomb As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents txtSel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmnuSel As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuConGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuGpo As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Domi As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Colo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciud As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomCiu As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tel As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fax As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Email As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Folio As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Rfc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Curp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents chkRepCom As System.Windows.Forms.CheckBox
    Friend WithEvents Cuenta As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtZon As System.Windows.Forms.TextBox
    Friend WithEvents cmnuZon As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConZon As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCorp As System.Windows.Forms.TextBox
    Friend WithEvents cmnuConGpoCorp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarGruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkCorp As System.Windows.Forms.CheckBox
    Friend WithEvents EnEma As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents BcoSat As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CtaBanSat As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents NombreComercial As DataGridTextBoxColumnNoActiveCell

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultaClientes))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmnuConGpo = New System.Windows.Forms.ContextMenu
        Me.cmnuGpo = New System.Windows.Forms.MenuItem
        Me.txtSel = New System.Windows.Forms.TextBox
        Me.cmnuSel = New System.Windows.Forms.ContextMenu
        Me.mnuConSel = New System.Windows.Forms.MenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkRepCom = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtZon = New System.Windows.Forms.TextBox
        Me.cmnuZon = New System.Windows.Forms.ContextMenu
        Me.mnuConZon = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCorp = New System.Windows.Forms.TextBox
        Me.cmnuConGpoCorp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarGruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.chkCorp = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCli = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Cve = New DataGridTextBoxColumnNoActiveCell
        Me.EnEma = New DataGridTextBoxColumnNoActiveCell
        Me.Rfc = New DataGridTextBoxColumnNoActiveCell
        Me.Nomb = New DataGridTextBoxColumnNoActiveCell
        Me.NombreComercial = New DataGridTextBoxColumnNoActiveCell
        Me.Cuenta = New DataGridTextBoxColumnNoActiveCell
        Me.Domi = New DataGridTextBoxColumnNoActiveCell
        Me.Colo = New DataGridTextBoxColumnNoActiveCell
        Me.Ciud = New DataGridTextBoxColumnNoActiveCell
        Me.NomCiu = New DataGridTextBoxColumnNoActiveCell
        Me.Tel = New DataGridTextBoxColumnNoActiveCell
        Me.Fax = New DataGridTextBoxColumnNoActiveCell
        Me.Email = New DataGridTextBoxColumnNoActiveCell
        Me.Folio = New DataGridTextBoxColumnNoActiveCell
        Me.Curp = New DataGridTextBoxColumnNoActiveCell
        Me.Grupo = New DataGridTextBoxColumnNoActiveCell
        Me.BcoSat = New DataGridTextBoxColumnNoActiveCell
        Me.CtaBanSat = New DataGridTextBoxColumnNoActiveCell
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblTot = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.cmnuConGpoCorp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtNombre.Size = New System.Drawing.Size(224, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Nombre")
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
        'cmnuSel
        '
        Me.cmnuSel.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConSel})
        '
        'mnuConSel
        '
        Me.mnuConSel.Index = 0
        Me.mnuConSel.Text = "&Consultar selecciones"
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
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Sel"
        Me.ToolTip1.SetToolTip(Me.Label4, "Selección")
        '
        'chkRepCom
        '
        Me.chkRepCom.Location = New System.Drawing.Point(8, 24)
        Me.chkRepCom.Name = "chkRepCom"
        Me.chkRepCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRepCom.Size = New System.Drawing.Size(72, 16)
        Me.chkRepCom.TabIndex = 67
        Me.chkRepCom.Text = "Completo"
        Me.ToolTip1.SetToolTip(Me.chkRepCom, "Reporte en formato de solicitud de precios")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "Reporte"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Tipo de reporte")
        '
        'txtZon
        '
        Me.txtZon.ContextMenu = Me.cmnuZon
        Me.txtZon.Location = New System.Drawing.Point(72, 24)
        Me.txtZon.MaxLength = 3
        Me.txtZon.Name = "txtZon"
        Me.txtZon.Size = New System.Drawing.Size(32, 20)
        Me.txtZon.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.txtZon, "Clic derecho para consultar zonas")
        '
        'cmnuZon
        '
        Me.cmnuZon.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConZon})
        '
        'mnuConZon
        '
        Me.mnuConZon.Index = 0
        Me.mnuConZon.Text = "&Consultar zonas"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(72, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Zon"
        Me.ToolTip1.SetToolTip(Me.Label1, "Zona")
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Corp"
        Me.ToolTip1.SetToolTip(Me.Label9, "Grupo corporativo")
        '
        'txtCorp
        '
        Me.txtCorp.ContextMenuStrip = Me.cmnuConGpoCorp
        Me.txtCorp.Location = New System.Drawing.Point(8, 24)
        Me.txtCorp.MaxLength = 3
        Me.txtCorp.Name = "txtCorp"
        Me.txtCorp.Size = New System.Drawing.Size(32, 20)
        Me.txtCorp.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCorp, "Clic derecho para consultar grupos")
        '
        'cmnuConGpoCorp
        '
        Me.cmnuConGpoCorp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarGruposToolStripMenuItem})
        Me.cmnuConGpoCorp.Name = "cmnuConGpoCorp"
        Me.cmnuConGpoCorp.Size = New System.Drawing.Size(166, 26)
        '
        'ConsultarGruposToolStripMenuItem
        '
        Me.ConsultarGruposToolStripMenuItem.Name = "ConsultarGruposToolStripMenuItem"
        Me.ConsultarGruposToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ConsultarGruposToolStripMenuItem.Text = "&Consultar grupos"
        '
        'chkCorp
        '
        Me.chkCorp.Location = New System.Drawing.Point(343, 626)
        Me.chkCorp.Name = "chkCorp"
        Me.chkCorp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCorp.Size = New System.Drawing.Size(55, 24)
        Me.chkCorp.TabIndex = 67
        Me.chkCorp.Text = "Corp"
        Me.ToolTip1.SetToolTip(Me.chkCorp, "Reporte de corporativos")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(672, 606)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(904, 548)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdCli
        '
        Me.grdCli.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionVisible = False
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(8, 8)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(888, 532)
        Me.grdCli.TabIndex = 57
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.EnEma, Me.Rfc, Me.Nomb, Me.NombreComercial, Me.Cuenta, Me.Domi, Me.Colo, Me.Ciud, Me.NomCiu, Me.Tel, Me.Fax, Me.Email, Me.Folio, Me.Curp, Me.Grupo, Me.BcoSat, Me.CtaBanSat})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tblCli"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Cve
        '
        Me.Cve.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cve.Format = ""
        Me.Cve.FormatInfo = Nothing
        Me.Cve.HeaderText = "Clave"
        Me.Cve.MappingName = "aCve"
        Me.Cve.NullText = ""
        Me.Cve.ReadOnly = True
        Me.Cve.Width = 40
        '
        'EnEma
        '
        Me.EnEma.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.EnEma.Format = ""
        Me.EnEma.FormatInfo = Nothing
        Me.EnEma.HeaderText = "e"
        Me.EnEma.MappingName = "aEnvEma"
        Me.EnEma.NullText = ""
        Me.EnEma.ReadOnly = True
        Me.EnEma.Width = 30
        '
        'Rfc
        '
        Me.Rfc.Format = ""
        Me.Rfc.FormatInfo = Nothing
        Me.Rfc.HeaderText = "Rfc"
        Me.Rfc.MappingName = "aRfc"
        Me.Rfc.NullText = ""
        Me.Rfc.ReadOnly = True
        Me.Rfc.Width = 85
        '
        'Nomb
        '
        Me.Nomb.Format = ""
        Me.Nomb.FormatInfo = Nothing
        Me.Nomb.HeaderText = "Nombre del cliente"
        Me.Nomb.MappingName = "aNom"
        Me.Nomb.NullText = ""
        Me.Nomb.ReadOnly = True
        Me.Nomb.Width = 290
        '
        'NombreComercial
        '
        Me.NombreComercial.Format = ""
        Me.NombreComercial.FormatInfo = Nothing
        Me.NombreComercial.HeaderText = "Nombre comercial"
        Me.NombreComercial.MappingName = "aNomCom"
        Me.NombreComercial.NullText = ""
        Me.NombreComercial.ReadOnly = True
        Me.NombreComercial.Width = 250
        '
        'Cuenta
        '
        Me.Cuenta.Format = ""
        Me.Cuenta.FormatInfo = Nothing
        Me.Cuenta.HeaderText = "Cuenta contable"
        Me.Cuenta.MappingName = "aCta"
        Me.Cuenta.NullText = ""
        Me.Cuenta.ReadOnly = True
        Me.Cuenta.Width = 115
        '
        'Domi
        '
        Me.Domi.Format = ""
        Me.Domi.FormatInfo = Nothing
        Me.Domi.HeaderText = "Domicilio"
        Me.Domi.MappingName = "aDom"
        Me.Domi.NullText = ""
        Me.Domi.ReadOnly = True
        Me.Domi.Width = 250
        '
        'Colo
        '
        Me.Colo.Format = ""
        Me.Colo.FormatInfo = Nothing
        Me.Colo.HeaderText = "Colonia"
        Me.Colo.MappingName = "aCol"
        Me.Colo.NullText = ""
        Me.Colo.ReadOnly = True
        Me.Colo.Width = 250
        '
        'Ciud
        '
        Me.Ciud.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Ciud.Format = ""
        Me.Ciud.FormatInfo = Nothing
        Me.Ciud.HeaderText = "Ciudad"
        Me.Ciud.MappingName = "aCiu"
        Me.Ciud.NullText = ""
        Me.Ciud.ReadOnly = True
        Me.Ciud.Width = 45
        '
        'NomCiu
        '
        Me.NomCiu.Format = ""
        Me.NomCiu.FormatInfo = Nothing
        Me.NomCiu.HeaderText = "Nombre"
        Me.NomCiu.MappingName = "aNci"
        Me.NomCiu.NullText = ""
        Me.NomCiu.ReadOnly = True
        Me.NomCiu.Width = 125
        '
        'Tel
        '
        Me.Tel.Format = ""
        Me.Tel.FormatInfo = Nothing
        Me.Tel.HeaderText = "Telefono"
        Me.Tel.MappingName = "aTel"
        Me.Tel.NullText = ""
        Me.Tel.ReadOnly = True
        Me.Tel.Width = 75
        '
        'Fax
        '
        Me.Fax.Format = ""
        Me.Fax.FormatInfo = Nothing
        Me.Fax.HeaderText = "Fax"
        Me.Fax.MappingName = "aFax"
        Me.Fax.NullText = ""
        Me.Fax.ReadOnly = True
        Me.Fax.Width = 75
        '
        'Email
        '
        Me.Email.Format = ""
        Me.Email.FormatInfo = Nothing
        Me.Email.HeaderText = "Email"
        Me.Email.MappingName = "aEma"
        Me.Email.NullText = ""
        Me.Email.ReadOnly = True
        Me.Email.Width = 150
        '
        'Folio
        '
        Me.Folio.Format = ""
        Me.Folio.FormatInfo = Nothing
        Me.Folio.HeaderText = "Folio"
        Me.Folio.MappingName = "aFol"
        Me.Folio.NullText = ""
        Me.Folio.ReadOnly = True
        Me.Folio.Width = 75
        '
        'Curp
        '
        Me.Curp.Format = ""
        Me.Curp.FormatInfo = Nothing
        Me.Curp.HeaderText = "Curp"
        Me.Curp.MappingName = "aCur"
        Me.Curp.NullText = ""
        Me.Curp.ReadOnly = True
        Me.Curp.Width = 75
        '
        'Grupo
        '
        Me.Grupo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Grupo.Format = ""
        Me.Grupo.FormatInfo = Nothing
        Me.Grupo.HeaderText = "Grupo"
        Me.Grupo.MappingName = "aGpo"
        Me.Grupo.NullText = ""
        Me.Grupo.ReadOnly = True
        Me.Grupo.Width = 40
        '
        'BcoSat
        '
        Me.BcoSat.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BcoSat.Format = ""
        Me.BcoSat.FormatInfo = Nothing
        Me.BcoSat.HeaderText = "Sat"
        Me.BcoSat.MappingName = "aBcoSat"
        Me.BcoSat.NullText = ""
        Me.BcoSat.ReadOnly = True
        Me.BcoSat.Width = 50
        '
        'CtaBanSat
        '
        Me.CtaBanSat.Format = ""
        Me.CtaBanSat.FormatInfo = Nothing
        Me.CtaBanSat.HeaderText = "Cuenta Sat"
        Me.CtaBanSat.MappingName = "aCtaBanSat"
        Me.CtaBanSat.NullText = ""
        Me.CtaBanSat.ReadOnly = True
        Me.CtaBanSat.Width = 105
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.txtCorp)
        Me.GroupBox9.Location = New System.Drawing.Point(494, 606)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(56, 48)
        Me.GroupBox9.TabIndex = 160
        Me.GroupBox9.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtZon)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtGpo)
        Me.GroupBox3.Controls.Add(Me.txtSel)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(552, 606)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 48)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.chkRepCom)
        Me.GroupBox7.Location = New System.Drawing.Point(404, 606)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(88, 48)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'lblTot
        '
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTot.Location = New System.Drawing.Point(25, 603)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(51, 16)
        Me.lblTot.TabIndex = 161
        Me.lblTot.Text = "99999"
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(918, 44)
        Me.ToolStrip1.TabIndex = 202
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
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 632)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 203
        Me.PicLogo.TabStop = False
        '
        'frmCxc_ConsultaClientes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(918, 668)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblTot)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chkCorp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultaClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Clientes"
        Me.cmnuConGpoCorp.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
