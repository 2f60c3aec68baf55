Namespace WelnoNo
Partial Class frmCxc_AltaTipos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCve As System.Windows.Forms.TextBox
    Friend WithEvents cmbNat As System.Windows.Forms.ComboBox
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents cmnuConGrupos As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuConTipos As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConTip As System.Windows.Forms.MenuItem
    Friend WithEvents fraCtaContabx As System.Windows.Forms.GroupBox
    Friend WithEvents fraCom2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSub3x As System.Windows.Forms.Label
    Friend WithEvents lblSub2x As System.Windows.Forms.Label
    Friend WithEvents lblSub1x As System.Windows.Forms.Label
    Friend WithEvents lblMayorx As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents fraCom As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents fraCuentaX As System.Windows.Forms.GroupBox
    Friend WithEvents txtCc1x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc4x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc3x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc2x As System.Windows.Forms.TextBox
    Friend WithEvents fraCtaContab As System.Windows.Forms.GroupBox
    Friend WithEvents fraCta2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSub3 As System.Windows.Forms.Label
    Friend WithEvents lblSub2 As System.Windows.Forms.Label
    Friend WithEvents lblSub1 As System.Windows.Forms.Label
    Friend WithEvents lblMayor As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fraCta As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fraCuenta As System.Windows.Forms.GroupBox
    Friend WithEvents txtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2 As System.Windows.Forms.TextBox
    Friend WithEvents cmnuCtaComp As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCatComp As System.Windows.Forms.MenuItem
    Friend WithEvents cmnCtaContab As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCatCta As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltaCtaContab As System.Windows.Forms.MenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lbl001 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_AltaTipos))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.lbl001 = New System.Windows.Forms.Label
        Me.lblGpo = New System.Windows.Forms.Label
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmnuConGrupos = New System.Windows.Forms.ContextMenu
        Me.mnuConGpo = New System.Windows.Forms.MenuItem
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbNat = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCve = New System.Windows.Forms.TextBox
        Me.cmnuConTipos = New System.Windows.Forms.ContextMenu
        Me.mnuConTip = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSub3x = New System.Windows.Forms.Label
        Me.lblSub2x = New System.Windows.Forms.Label
        Me.lblSub1x = New System.Windows.Forms.Label
        Me.lblMayorx = New System.Windows.Forms.Label
        Me.txtCc1x = New System.Windows.Forms.TextBox
        Me.cmnuCtaComp = New System.Windows.Forms.ContextMenu
        Me.mniConCatComp = New System.Windows.Forms.MenuItem
        Me.txtcc4x = New System.Windows.Forms.TextBox
        Me.txtcc3x = New System.Windows.Forms.TextBox
        Me.txtcc2x = New System.Windows.Forms.TextBox
        Me.lblSub3 = New System.Windows.Forms.Label
        Me.lblSub2 = New System.Windows.Forms.Label
        Me.lblSub1 = New System.Windows.Forms.Label
        Me.lblMayor = New System.Windows.Forms.Label
        Me.txtCc1 = New System.Windows.Forms.TextBox
        Me.cmnCtaContab = New System.Windows.Forms.ContextMenu
        Me.mniConCatCta = New System.Windows.Forms.MenuItem
        Me.mnuAltaCtaContab = New System.Windows.Forms.MenuItem
        Me.txtCc4 = New System.Windows.Forms.TextBox
        Me.txtCc3 = New System.Windows.Forms.TextBox
        Me.txtCc2 = New System.Windows.Forms.TextBox
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.fraCtaContabx = New System.Windows.Forms.GroupBox
        Me.fraCom2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.fraCom = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.fraCuentaX = New System.Windows.Forms.GroupBox
        Me.fraCtaContab = New System.Windows.Forms.GroupBox
        Me.fraCta2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraCta = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.fraCuenta = New System.Windows.Forms.GroupBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCtaContabx.SuspendLayout()
        Me.fraCom2.SuspendLayout()
        Me.fraCom.SuspendLayout()
        Me.fraCuentaX.SuspendLayout()
        Me.fraCtaContab.SuspendLayout()
        Me.fraCta2.SuspendLayout()
        Me.fraCta.SuspendLayout()
        Me.fraCuenta.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDes)
        Me.GroupBox1.Controls.Add(Me.lbl001)
        Me.GroupBox1.Controls.Add(Me.lblGpo)
        Me.GroupBox1.Controls.Add(Me.txtGpo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbNat)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCve)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(96, 44)
        Me.txtDes.MaxLength = 80
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(344, 20)
        Me.txtDes.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtDes, "Descripción del tipo de cargo o abono")
        '
        'lbl001
        '
        Me.lbl001.ForeColor = System.Drawing.Color.Red
        Me.lbl001.Location = New System.Drawing.Point(184, 24)
        Me.lbl001.Name = "lbl001"
        Me.lbl001.Size = New System.Drawing.Size(256, 20)
        Me.lbl001.TabIndex = 8
        Me.lbl001.Text = "001 Cargo por factura.  Reservado por el sistema."
        Me.lbl001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lbl001, "El tipo 001 está reservado para interfase con Facturación.")
        Me.lbl001.Visible = False
        '
        'lblGpo
        '
        Me.lblGpo.ForeColor = System.Drawing.Color.DimGray
        Me.lblGpo.Location = New System.Drawing.Point(123, 85)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(320, 20)
        Me.lblGpo.TabIndex = 7
        Me.lblGpo.Text = "GRUPO"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Descripción del grupo")
        '
        'txtGpo
        '
        Me.txtGpo.ContextMenu = Me.cmnuConGrupos
        Me.txtGpo.Location = New System.Drawing.Point(96, 85)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(24, 20)
        Me.txtGpo.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtGpo, "Grupo")
        '
        'cmnuConGrupos
        '
        Me.cmnuConGrupos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConGpo})
        '
        'mnuConGpo
        '
        Me.mnuConGpo.Index = 0
        Me.mnuConGpo.Text = "Consultar grupos"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Naturaleza"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbNat
        '
        Me.cmbNat.Items.AddRange(New Object() {"Cargo", "Abono"})
        Me.cmbNat.Location = New System.Drawing.Point(96, 64)
        Me.cmbNat.Name = "cmbNat"
        Me.cmbNat.Size = New System.Drawing.Size(64, 21)
        Me.cmbNat.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbNat, "Naturaleza del tipo de cargo o abono")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Grupo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripción"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Clave"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCve
        '
        Me.txtCve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCve.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCve.ContextMenu = Me.cmnuConTipos
        Me.txtCve.Location = New System.Drawing.Point(96, 24)
        Me.txtCve.MaxLength = 3
        Me.txtCve.Name = "txtCve"
        Me.txtCve.Size = New System.Drawing.Size(24, 20)
        Me.txtCve.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCve, "Clic derecho para consultar tipos de cargo o abono.  Tipo 001 reservado para inte" & _
                "rfase con Facturación.")
        '
        'cmnuConTipos
        '
        Me.cmnuConTipos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConTip})
        '
        'mnuConTip
        '
        Me.mnuConTip.Index = 0
        Me.mnuConTip.Text = "Consultar tipos"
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
        Me.cmnCtaContab.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCatCta, Me.mnuAltaCtaContab})
        '
        'mniConCatCta
        '
        Me.mniConCatCta.Index = 0
        Me.mniConCatCta.Text = "&Consultar catálogo de cuentas"
        '
        'mnuAltaCtaContab
        '
        Me.mnuAltaCtaContab.Index = 1
        Me.mnuAltaCtaContab.Text = "&Alta de cuenta contable"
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
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'fraCtaContabx
        '
        Me.fraCtaContabx.Controls.Add(Me.fraCom2)
        Me.fraCtaContabx.Controls.Add(Me.fraCom)
        Me.fraCtaContabx.Location = New System.Drawing.Point(8, 269)
        Me.fraCtaContabx.Name = "fraCtaContabx"
        Me.fraCtaContabx.Size = New System.Drawing.Size(448, 96)
        Me.fraCtaContabx.TabIndex = 32
        Me.fraCtaContabx.TabStop = False
        '
        'fraCom2
        '
        Me.fraCom2.Controls.Add(Me.lblSub3x)
        Me.fraCom2.Controls.Add(Me.lblSub2x)
        Me.fraCom2.Controls.Add(Me.lblSub1x)
        Me.fraCom2.Controls.Add(Me.lblMayorx)
        Me.fraCom2.Controls.Add(Me.Label13)
        Me.fraCom2.Location = New System.Drawing.Point(168, 8)
        Me.fraCom2.Name = "fraCom2"
        Me.fraCom2.Size = New System.Drawing.Size(272, 80)
        Me.fraCom2.TabIndex = 67
        Me.fraCom2.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(256, 67)
        Me.Label13.TabIndex = 57
        '
        'fraCom
        '
        Me.fraCom.Controls.Add(Me.Label16)
        Me.fraCom.Controls.Add(Me.fraCuentaX)
        Me.fraCom.Location = New System.Drawing.Point(8, 8)
        Me.fraCom.Name = "fraCom"
        Me.fraCom.Size = New System.Drawing.Size(160, 56)
        Me.fraCom.TabIndex = 9
        Me.fraCom.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 16)
        Me.Label16.TabIndex = 63
        Me.Label16.Text = "Complementaria Dólares"
        '
        'fraCuentaX
        '
        Me.fraCuentaX.Controls.Add(Me.txtCc1x)
        Me.fraCuentaX.Controls.Add(Me.txtcc4x)
        Me.fraCuentaX.Controls.Add(Me.txtcc3x)
        Me.fraCuentaX.Controls.Add(Me.txtcc2x)
        Me.fraCuentaX.Location = New System.Drawing.Point(8, 19)
        Me.fraCuentaX.Name = "fraCuentaX"
        Me.fraCuentaX.Size = New System.Drawing.Size(144, 32)
        Me.fraCuentaX.TabIndex = 20
        Me.fraCuentaX.TabStop = False
        '
        'fraCtaContab
        '
        Me.fraCtaContab.Controls.Add(Me.fraCta2)
        Me.fraCtaContab.Controls.Add(Me.fraCta)
        Me.fraCtaContab.Location = New System.Drawing.Point(8, 173)
        Me.fraCtaContab.Name = "fraCtaContab"
        Me.fraCtaContab.Size = New System.Drawing.Size(448, 96)
        Me.fraCtaContab.TabIndex = 31
        Me.fraCtaContab.TabStop = False
        '
        'fraCta2
        '
        Me.fraCta2.Controls.Add(Me.lblSub3)
        Me.fraCta2.Controls.Add(Me.lblSub2)
        Me.fraCta2.Controls.Add(Me.lblSub1)
        Me.fraCta2.Controls.Add(Me.lblMayor)
        Me.fraCta2.Controls.Add(Me.Label9)
        Me.fraCta2.Location = New System.Drawing.Point(168, 8)
        Me.fraCta2.Name = "fraCta2"
        Me.fraCta2.Size = New System.Drawing.Size(272, 80)
        Me.fraCta2.TabIndex = 64
        Me.fraCta2.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(256, 67)
        Me.Label9.TabIndex = 57
        '
        'fraCta
        '
        Me.fraCta.Controls.Add(Me.Label10)
        Me.fraCta.Controls.Add(Me.fraCuenta)
        Me.fraCta.Location = New System.Drawing.Point(8, 8)
        Me.fraCta.Name = "fraCta"
        Me.fraCta.Size = New System.Drawing.Size(160, 56)
        Me.fraCta.TabIndex = 7
        Me.fraCta.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 16)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Cuenta Contable"
        '
        'fraCuenta
        '
        Me.fraCuenta.Controls.Add(Me.txtCc1)
        Me.fraCuenta.Controls.Add(Me.txtCc4)
        Me.fraCuenta.Controls.Add(Me.txtCc3)
        Me.fraCuenta.Controls.Add(Me.txtCc2)
        Me.fraCuenta.Location = New System.Drawing.Point(8, 19)
        Me.fraCuenta.Name = "fraCuenta"
        Me.fraCuenta.Size = New System.Drawing.Size(144, 32)
        Me.fraCuenta.TabIndex = 7
        Me.fraCuenta.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(462, 44)
        Me.ToolStrip1.TabIndex = 161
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
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 380)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 162
        Me.PicLogo.TabStop = False
        '
        'frmCxc_AltaTipos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(462, 413)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fraCtaContabx)
        Me.Controls.Add(Me.fraCtaContab)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_AltaTipos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Alta Tipos de Movimiento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCtaContabx.ResumeLayout(False)
        Me.fraCom2.ResumeLayout(False)
        Me.fraCom2.PerformLayout()
        Me.fraCom.ResumeLayout(False)
        Me.fraCuentaX.ResumeLayout(False)
        Me.fraCuentaX.PerformLayout()
        Me.fraCtaContab.ResumeLayout(False)
        Me.fraCta2.ResumeLayout(False)
        Me.fraCta2.PerformLayout()
        Me.fraCta.ResumeLayout(False)
        Me.fraCuenta.ResumeLayout(False)
        Me.fraCuenta.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
