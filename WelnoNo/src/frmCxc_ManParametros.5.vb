Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ManParametros))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkIntCnt = New System.Windows.Forms.CheckBox
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.chkExhEdoCta = New System.Windows.Forms.CheckBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCc1 = New System.Windows.Forms.TextBox
        Me.cmnuCatCta = New System.Windows.Forms.ContextMenu
        Me.mnuConCatCta = New System.Windows.Forms.MenuItem
        Me.txtCc4 = New System.Windows.Forms.TextBox
        Me.txtCc3 = New System.Windows.Forms.TextBox
        Me.txtCc2 = New System.Windows.Forms.TextBox
        Me.chkCancPol = New System.Windows.Forms.CheckBox
        Me.chkBorPol = New System.Windows.Forms.CheckBox
        Me.chkExhRec = New System.Windows.Forms.CheckBox
        Me.chkNoBorDocPag = New System.Windows.Forms.CheckBox
        Me.chkPagMul = New System.Windows.Forms.CheckBox
        Me.chkPagMay = New System.Windows.Forms.CheckBox
        Me.chkImpRec = New System.Windows.Forms.CheckBox
        Me.chkImpPol = New System.Windows.Forms.CheckBox
        Me.chkPagCom = New System.Windows.Forms.CheckBox
        Me.chkLey = New System.Windows.Forms.CheckBox
        Me.chkNoNom = New System.Windows.Forms.CheckBox
        Me.chkSolNum = New System.Windows.Forms.CheckBox
        Me.chkNoCalc = New System.Windows.Forms.CheckBox
        Me.lblDescX = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCc1x = New System.Windows.Forms.TextBox
        Me.cmnuCatCtax = New System.Windows.Forms.ContextMenu
        Me.mnuConCatCtax = New System.Windows.Forms.MenuItem
        Me.txtCc4x = New System.Windows.Forms.TextBox
        Me.txtCc3x = New System.Windows.Forms.TextBox
        Me.txtCc2x = New System.Windows.Forms.TextBox
        Me.chkNoCnt = New System.Windows.Forms.CheckBox
        Me.chkUnaPol = New System.Windows.Forms.CheckBox
        Me.chkJr = New System.Windows.Forms.CheckBox
        Me.chkRegTod = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblDesY = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtCc1y = New System.Windows.Forms.TextBox
        Me.cmsCatCtay = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarCatálogoDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtCc4y = New System.Windows.Forms.TextBox
        Me.txtCc3y = New System.Windows.Forms.TextBox
        Me.txtCc2y = New System.Windows.Forms.TextBox
        Me.chkHabAnt = New System.Windows.Forms.CheckBox
        Me.chkAplIva = New System.Windows.Forms.CheckBox
        Me.chkHabCapIva = New System.Windows.Forms.CheckBox
        Me.chkNoValFolFis = New System.Windows.Forms.CheckBox
        Me.chkEmaZon = New System.Windows.Forms.CheckBox
        Me.chkNoTotEdoCta = New System.Windows.Forms.CheckBox
        Me.chkNoMov = New System.Windows.Forms.CheckBox
        Me.chkHabRec = New System.Windows.Forms.CheckBox
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.chkEsp = New System.Windows.Forms.CheckBox
        Me.chkActNom = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtInstRfc = New System.Windows.Forms.TextBox
        Me.lblLoc = New System.Windows.Forms.GroupBox
        Me.lblNumLoc = New System.Windows.Forms.Label
        Me.lblNombreLoc = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnLoc = New System.Windows.Forms.Button
        Me.chkLicAlt = New System.Windows.Forms.CheckBox
        Me.lblLicAlt = New System.Windows.Forms.Label
        Me.txtLicAlt = New ControlTextBoxEntero.clase_TextBoxEntero
        Me.label25 = New System.Windows.Forms.Label
        Me.txtRec = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.rad2 = New System.Windows.Forms.RadioButton
        Me.rad1 = New System.Windows.Forms.RadioButton
        Me.txtPolCar = New System.Windows.Forms.TextBox
        Me.cmnTipPol2 = New System.Windows.Forms.ContextMenu
        Me.mnuConTipPol2 = New System.Windows.Forms.MenuItem
        Me.lblPolCar = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtIva = New System.Windows.Forms.TextBox
        Me.txtPolAbo = New System.Windows.Forms.TextBox
        Me.cmnTipPol = New System.Windows.Forms.ContextMenu
        Me.cmnuConTipPol = New System.Windows.Forms.MenuItem
        Me.lblPolAbo = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.txtBan = New System.Windows.Forms.TextBox
        Me.cmnBan = New System.Windows.Forms.ContextMenu
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtImp = New System.Windows.Forms.TextBox
        Me.cmbSigno = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblSel = New System.Windows.Forms.Label
        Me.lblGpo = New System.Windows.Forms.Label
        Me.txtDig = New System.Windows.Forms.TextBox
        Me.txtGpo = New System.Windows.Forms.TextBox
        Me.cmnuConGpo = New System.Windows.Forms.ContextMenu
        Me.cmnuGpo = New System.Windows.Forms.MenuItem
        Me.txtSel = New System.Windows.Forms.TextBox
        Me.cmnuSel = New System.Windows.Forms.ContextMenu
        Me.mnuConSel = New System.Windows.Forms.MenuItem
        Me.txtForFac = New System.Windows.Forms.TextBox
        Me.lblBDCnt = New System.Windows.Forms.Label
        Me.chkFiltro = New System.Windows.Forms.CheckBox
        Me.fraCta = New System.Windows.Forms.GroupBox
        Me.fraCuenta = New System.Windows.Forms.GroupBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.panCnt = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.fraDiasRot = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTca = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.AltaLocToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TransferirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.AuditarCxcToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.RegistrarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.AuditarFacToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.cmsCatCtay.SuspendLayout()
        Me.lblLoc.SuspendLayout()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCta.SuspendLayout()
        Me.fraCuenta.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panCnt.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.fraDiasRot.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkIntCnt
        '
        Me.chkIntCnt.AutoSize = True
        Me.chkIntCnt.ForeColor = System.Drawing.Color.Red
        Me.chkIntCnt.Location = New System.Drawing.Point(6, 455)
        Me.chkIntCnt.Name = "chkIntCnt"
        Me.chkIntCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIntCnt.Size = New System.Drawing.Size(172, 17)
        Me.chkIntCnt.TabIndex = 0
        Me.chkIntCnt.Text = "Activar interfase a Contabilidad"
        Me.ToolTip1.SetToolTip(Me.chkIntCnt, "Activar interfase a Contabilidad")
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(161, 624)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(160, 27)
        Me.lblMsgBD.TabIndex = 117
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        Me.lblMsgBD.Visible = False
        '
        'chkExhEdoCta
        '
        Me.chkExhEdoCta.AutoSize = True
        Me.chkExhEdoCta.Location = New System.Drawing.Point(6, 4)
        Me.chkExhEdoCta.Name = "chkExhEdoCta"
        Me.chkExhEdoCta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExhEdoCta.Size = New System.Drawing.Size(227, 17)
        Me.chkExhEdoCta.TabIndex = 26
        Me.chkExhEdoCta.Text = "Exhibir estado de cuenta, antes de imprimir"
        Me.ToolTip1.SetToolTip(Me.chkExhEdoCta, "Exhibir estado de cuenta, antes de imprimir")
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(152, 28)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(288, 20)
        Me.lblDesc.TabIndex = 64
        Me.lblDesc.Text = "IVA"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDesc, "Cuenta contabe de iva trasladado sobre ventas")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 16)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Cuenta Contable "
        Me.ToolTip1.SetToolTip(Me.Label10, "Cuenta contable de Iva")
        '
        'txtCc1
        '
        Me.txtCc1.ContextMenu = Me.cmnuCatCta
        Me.txtCc1.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1.MaxLength = 4
        Me.txtCc1.Name = "txtCc1"
        Me.txtCc1.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1, "Clic derecho para consultar cuentas")
        '
        'cmnuCatCta
        '
        Me.cmnuCatCta.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConCatCta})
        '
        'mnuConCatCta
        '
        Me.mnuConCatCta.Index = 0
        Me.mnuConCatCta.Text = "&Consultar catálogo de cuentas"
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
        'chkCancPol
        '
        Me.chkCancPol.AutoSize = True
        Me.chkCancPol.Location = New System.Drawing.Point(6, 387)
        Me.chkCancPol.Name = "chkCancPol"
        Me.chkCancPol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCancPol.Size = New System.Drawing.Size(230, 17)
        Me.chkCancPol.TabIndex = 44
        Me.chkCancPol.Text = "Cancelar póliza contable, al borrar facturas."
        Me.ToolTip1.SetToolTip(Me.chkCancPol, "Cancelar póliza contable automáticamente, al borrar facturas.")
        '
        'chkBorPol
        '
        Me.chkBorPol.AutoSize = True
        Me.chkBorPol.Location = New System.Drawing.Point(6, 370)
        Me.chkBorPol.Name = "chkBorPol"
        Me.chkBorPol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBorPol.Size = New System.Drawing.Size(230, 17)
        Me.chkBorPol.TabIndex = 43
        Me.chkBorPol.Text = "Borrar póliza contable, al cancelar facturas."
        Me.ToolTip1.SetToolTip(Me.chkBorPol, "Borrar póliza contable automáticamente, al cancelar facturas.")
        '
        'chkExhRec
        '
        Me.chkExhRec.AutoSize = True
        Me.chkExhRec.Location = New System.Drawing.Point(6, 20)
        Me.chkExhRec.Name = "chkExhRec"
        Me.chkExhRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExhRec.Size = New System.Drawing.Size(264, 17)
        Me.chkExhRec.TabIndex = 45
        Me.chkExhRec.Text = "Exhibir recibo de abonos y póliza, antes de imprimir"
        Me.ToolTip1.SetToolTip(Me.chkExhRec, "Exhibir recibo de abonos, antes de imprimir")
        '
        'chkNoBorDocPag
        '
        Me.chkNoBorDocPag.AutoSize = True
        Me.chkNoBorDocPag.Location = New System.Drawing.Point(6, 404)
        Me.chkNoBorDocPag.Name = "chkNoBorDocPag"
        Me.chkNoBorDocPag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoBorDocPag.Size = New System.Drawing.Size(264, 17)
        Me.chkNoBorDocPag.TabIndex = 46
        Me.chkNoBorDocPag.Text = "No borrar documentos pagados en el Cierre Anual."
        Me.ToolTip1.SetToolTip(Me.chkNoBorDocPag, "No borrar documentos pagados en el Cierre Anual.")
        '
        'chkPagMul
        '
        Me.chkPagMul.AutoSize = True
        Me.chkPagMul.Location = New System.Drawing.Point(6, 84)
        Me.chkPagMul.Name = "chkPagMul"
        Me.chkPagMul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPagMul.Size = New System.Drawing.Size(208, 17)
        Me.chkPagMul.TabIndex = 57
        Me.chkPagMul.Text = "Habilitar pago de mútiples documentos"
        Me.ToolTip1.SetToolTip(Me.chkPagMul, "Habilitar pago de mútiples documentos")
        '
        'chkPagMay
        '
        Me.chkPagMay.AutoSize = True
        Me.chkPagMay.Location = New System.Drawing.Point(6, 68)
        Me.chkPagMay.Name = "chkPagMay"
        Me.chkPagMay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPagMay.Size = New System.Drawing.Size(217, 17)
        Me.chkPagMay.TabIndex = 56
        Me.chkPagMay.Text = "No permitir pagos mayores al documento"
        Me.ToolTip1.SetToolTip(Me.chkPagMay, "No permitir pagos mayores al documento")
        '
        'chkImpRec
        '
        Me.chkImpRec.AutoSize = True
        Me.chkImpRec.Location = New System.Drawing.Point(6, 52)
        Me.chkImpRec.Name = "chkImpRec"
        Me.chkImpRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImpRec.Size = New System.Drawing.Size(179, 17)
        Me.chkImpRec.TabIndex = 55
        Me.chkImpRec.Text = "Imprimir recibo al registrar pagos."
        Me.ToolTip1.SetToolTip(Me.chkImpRec, "Imprimir recibo al registrar pagos.")
        '
        'chkImpPol
        '
        Me.chkImpPol.AutoSize = True
        Me.chkImpPol.Location = New System.Drawing.Point(6, 36)
        Me.chkImpPol.Name = "chkImpPol"
        Me.chkImpPol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImpPol.Size = New System.Drawing.Size(247, 17)
        Me.chkImpPol.TabIndex = 54
        Me.chkImpPol.Text = "Imprimir póliza contable al registrar movimientos"
        Me.ToolTip1.SetToolTip(Me.chkImpPol, "Imprimir póliza contable al registrar movimientos")
        '
        'chkPagCom
        '
        Me.chkPagCom.AutoSize = True
        Me.chkPagCom.Location = New System.Drawing.Point(6, 117)
        Me.chkPagCom.Name = "chkPagCom"
        Me.chkPagCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPagCom.Size = New System.Drawing.Size(178, 17)
        Me.chkPagCom.TabIndex = 53
        Me.chkPagCom.Text = "Pago de documentos completos"
        Me.ToolTip1.SetToolTip(Me.chkPagCom, "Pago de documentos completos")
        '
        'chkLey
        '
        Me.chkLey.AutoSize = True
        Me.chkLey.Location = New System.Drawing.Point(6, 168)
        Me.chkLey.Name = "chkLey"
        Me.chkLey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLey.Size = New System.Drawing.Size(119, 17)
        Me.chkLey.TabIndex = 58
        Me.chkLey.Text = "Leyenda en dólares"
        Me.ToolTip1.SetToolTip(Me.chkLey, "Leyenda en dólares")
        '
        'chkNoNom
        '
        Me.chkNoNom.AutoSize = True
        Me.chkNoNom.Location = New System.Drawing.Point(6, 134)
        Me.chkNoNom.Name = "chkNoNom"
        Me.chkNoNom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoNom.Size = New System.Drawing.Size(238, 17)
        Me.chkNoNom.TabIndex = 59
        Me.chkNoNom.Text = "No agregar nombre de cliente en descripción"
        Me.ToolTip1.SetToolTip(Me.chkNoNom, "No agregar nombre de cliente en descripción")
        '
        'chkSolNum
        '
        Me.chkSolNum.AutoSize = True
        Me.chkSolNum.Location = New System.Drawing.Point(6, 151)
        Me.chkSolNum.Name = "chkSolNum"
        Me.chkSolNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSolNum.Size = New System.Drawing.Size(324, 17)
        Me.chkSolNum.TabIndex = 60
        Me.chkSolNum.Text = "En pagos, solo agregar a descripción, el número de documento"
        Me.ToolTip1.SetToolTip(Me.chkSolNum, "En pagos, solo agregar a descripción, el número de documento")
        '
        'chkNoCalc
        '
        Me.chkNoCalc.AutoSize = True
        Me.chkNoCalc.Enabled = False
        Me.chkNoCalc.Location = New System.Drawing.Point(10, 491)
        Me.chkNoCalc.Name = "chkNoCalc"
        Me.chkNoCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoCalc.Size = New System.Drawing.Size(154, 17)
        Me.chkNoCalc.TabIndex = 61
        Me.chkNoCalc.Text = "No calcular saldos al entrar"
        Me.ToolTip1.SetToolTip(Me.chkNoCalc, "No calcular saldos al entrar")
        Me.chkNoCalc.Visible = False
        '
        'lblDescX
        '
        Me.lblDescX.Location = New System.Drawing.Point(152, 28)
        Me.lblDescX.Name = "lblDescX"
        Me.lblDescX.Size = New System.Drawing.Size(288, 20)
        Me.lblDescX.TabIndex = 64
        Me.lblDescX.Text = "IVA"
        Me.lblDescX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDescX, "Iva por pagar o propinas")
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 16)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "Cuenta Contable "
        Me.ToolTip1.SetToolTip(Me.Label15, "Cuenta contable de Iva")
        '
        'txtCc1x
        '
        Me.txtCc1x.ContextMenu = Me.cmnuCatCtax
        Me.txtCc1x.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1x.MaxLength = 4
        Me.txtCc1x.Name = "txtCc1x"
        Me.txtCc1x.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1x.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1x, "Clic derecho para consultar cuentas")
        '
        'cmnuCatCtax
        '
        Me.cmnuCatCtax.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConCatCtax})
        '
        'mnuConCatCtax
        '
        Me.mnuConCatCtax.Index = 0
        Me.mnuConCatCtax.Text = "&Consultar catálogo de cuentas"
        '
        'txtCc4x
        '
        Me.txtCc4x.Location = New System.Drawing.Point(104, 8)
        Me.txtCc4x.MaxLength = 4
        Me.txtCc4x.Name = "txtCc4x"
        Me.txtCc4x.Size = New System.Drawing.Size(32, 20)
        Me.txtCc4x.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtCc4x, "SubCuenta3")
        '
        'txtCc3x
        '
        Me.txtCc3x.Location = New System.Drawing.Point(72, 8)
        Me.txtCc3x.MaxLength = 4
        Me.txtCc3x.Name = "txtCc3x"
        Me.txtCc3x.Size = New System.Drawing.Size(32, 20)
        Me.txtCc3x.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtCc3x, "SubCuenta2")
        '
        'txtCc2x
        '
        Me.txtCc2x.Location = New System.Drawing.Point(40, 8)
        Me.txtCc2x.MaxLength = 4
        Me.txtCc2x.Name = "txtCc2x"
        Me.txtCc2x.Size = New System.Drawing.Size(32, 20)
        Me.txtCc2x.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCc2x, "SubCuenta1")
        '
        'chkNoCnt
        '
        Me.chkNoCnt.AutoSize = True
        Me.chkNoCnt.Location = New System.Drawing.Point(6, 219)
        Me.chkNoCnt.Name = "chkNoCnt"
        Me.chkNoCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoCnt.Size = New System.Drawing.Size(256, 17)
        Me.chkNoCnt.TabIndex = 62
        Me.chkNoCnt.Text = "No crear aplicación contable, al registrar créditos"
        Me.ToolTip1.SetToolTip(Me.chkNoCnt, "No crear aplicación contable, al registrar créditos")
        '
        'chkUnaPol
        '
        Me.chkUnaPol.AutoSize = True
        Me.chkUnaPol.Location = New System.Drawing.Point(6, 185)
        Me.chkUnaPol.Name = "chkUnaPol"
        Me.chkUnaPol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUnaPol.Size = New System.Drawing.Size(212, 17)
        Me.chkUnaPol.TabIndex = 63
        Me.chkUnaPol.Text = "Crear una sola póliza al registar créditos"
        Me.ToolTip1.SetToolTip(Me.chkUnaPol, "Crear una sola póliza al registar créditos")
        '
        'chkJr
        '
        Me.chkJr.AutoSize = True
        Me.chkJr.Location = New System.Drawing.Point(10, 474)
        Me.chkJr.Name = "chkJr"
        Me.chkJr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkJr.Size = New System.Drawing.Size(64, 17)
        Me.chkJr.TabIndex = 64
        Me.chkJr.Text = "Argus Jr"
        Me.ToolTip1.SetToolTip(Me.chkJr, "El sistema de ventas es Argus Jr")
        Me.chkJr.Visible = False
        '
        'chkRegTod
        '
        Me.chkRegTod.AutoSize = True
        Me.chkRegTod.Location = New System.Drawing.Point(6, 202)
        Me.chkRegTod.Name = "chkRegTod"
        Me.chkRegTod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRegTod.Size = New System.Drawing.Size(263, 17)
        Me.chkRegTod.TabIndex = 66
        Me.chkRegTod.Text = "Registrar todos los cargos, al registrar créditos Pos"
        Me.ToolTip1.SetToolTip(Me.chkRegTod, "Registrar todos los cargos, al registrar créditos Pos (No solo los 93)")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(152, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(288, 20)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Iva trasladado"
        Me.ToolTip1.SetToolTip(Me.Label7, "Cuenta contabe de iva trasladado sobre ventas")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(152, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(288, 20)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "Iva por pagar o propinas"
        Me.ToolTip1.SetToolTip(Me.Label14, "Cuenta contable de Iva por pagar o propinas")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(152, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(288, 20)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "Cuenta contable de Anticipos"
        Me.ToolTip1.SetToolTip(Me.Label16, "Cuenta contable de Anticipos")
        '
        'lblDesY
        '
        Me.lblDesY.Location = New System.Drawing.Point(152, 28)
        Me.lblDesY.Name = "lblDesY"
        Me.lblDesY.Size = New System.Drawing.Size(288, 20)
        Me.lblDesY.TabIndex = 64
        Me.lblDesY.Text = "ANTICIPO"
        Me.lblDesY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDesY, "Cuenta contable de Anticipos")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 16)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "Cuenta Contable "
        Me.ToolTip1.SetToolTip(Me.Label17, "Cuenta contable de Iva")
        '
        'txtCc1y
        '
        Me.txtCc1y.ContextMenuStrip = Me.cmsCatCtay
        Me.txtCc1y.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1y.MaxLength = 4
        Me.txtCc1y.Name = "txtCc1y"
        Me.txtCc1y.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1y.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1y, "Clic derecho para consultar cuentas")
        '
        'cmsCatCtay
        '
        Me.cmsCatCtay.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarCatálogoDeCuentasToolStripMenuItem})
        Me.cmsCatCtay.Name = "cmsCatCtay"
        Me.cmsCatCtay.Size = New System.Drawing.Size(235, 26)
        '
        'ConsultarCatálogoDeCuentasToolStripMenuItem
        '
        Me.ConsultarCatálogoDeCuentasToolStripMenuItem.Name = "ConsultarCatálogoDeCuentasToolStripMenuItem"
        Me.ConsultarCatálogoDeCuentasToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ConsultarCatálogoDeCuentasToolStripMenuItem.Text = "&Consultar catálogo de cuentas"
        '
        'txtCc4y
        '
        Me.txtCc4y.Location = New System.Drawing.Point(104, 8)
        Me.txtCc4y.MaxLength = 4
        Me.txtCc4y.Name = "txtCc4y"
        Me.txtCc4y.Size = New System.Drawing.Size(32, 20)
        Me.txtCc4y.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtCc4y, "SubCuenta3")
        '
        'txtCc3y
        '
        Me.txtCc3y.Location = New System.Drawing.Point(72, 8)
        Me.txtCc3y.MaxLength = 4
        Me.txtCc3y.Name = "txtCc3y"
        Me.txtCc3y.Size = New System.Drawing.Size(32, 20)
        Me.txtCc3y.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtCc3y, "SubCuenta2")
        '
        'txtCc2y
        '
        Me.txtCc2y.Location = New System.Drawing.Point(40, 8)
        Me.txtCc2y.MaxLength = 4
        Me.txtCc2y.Name = "txtCc2y"
        Me.txtCc2y.Size = New System.Drawing.Size(32, 20)
        Me.txtCc2y.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCc2y, "SubCuenta1")
        '
        'chkHabAnt
        '
        Me.chkHabAnt.AutoSize = True
        Me.chkHabAnt.Location = New System.Drawing.Point(6, 236)
        Me.chkHabAnt.Name = "chkHabAnt"
        Me.chkHabAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHabAnt.Size = New System.Drawing.Size(331, 17)
        Me.chkHabAnt.TabIndex = 67
        Me.chkHabAnt.Text = "Habilitar opción de crear póliza con anticipos en lugar de bancos"
        Me.ToolTip1.SetToolTip(Me.chkHabAnt, "Habilitar opción de crear póliza con anticipos en lugar de bancos")
        '
        'chkAplIva
        '
        Me.chkAplIva.AutoSize = True
        Me.chkAplIva.Location = New System.Drawing.Point(6, 101)
        Me.chkAplIva.Name = "chkAplIva"
        Me.chkAplIva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAplIva.Size = New System.Drawing.Size(217, 17)
        Me.chkAplIva.TabIndex = 65
        Me.chkAplIva.Text = "Crear aplicación de iva al aplicar abonos"
        Me.ToolTip1.SetToolTip(Me.chkAplIva, "Crear aplicación de iva al aplicar abonos")
        '
        'chkHabCapIva
        '
        Me.chkHabCapIva.AutoSize = True
        Me.chkHabCapIva.Location = New System.Drawing.Point(6, 253)
        Me.chkHabCapIva.Name = "chkHabCapIva"
        Me.chkHabCapIva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHabCapIva.Size = New System.Drawing.Size(331, 17)
        Me.chkHabCapIva.TabIndex = 68
        Me.chkHabCapIva.Text = "Habilitar opción de captura manual de iva al registar movimientos"
        Me.ToolTip1.SetToolTip(Me.chkHabCapIva, "Habilitar opción de captura manual de iva al registar movimientos")
        '
        'chkNoValFolFis
        '
        Me.chkNoValFolFis.AutoSize = True
        Me.chkNoValFolFis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoValFolFis.Location = New System.Drawing.Point(6, 270)
        Me.chkNoValFolFis.Name = "chkNoValFolFis"
        Me.chkNoValFolFis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoValFolFis.Size = New System.Drawing.Size(181, 17)
        Me.chkNoValFolFis.TabIndex = 69
        Me.chkNoValFolFis.Text = "No validar importe de Folio Fiscal"
        Me.ToolTip1.SetToolTip(Me.chkNoValFolFis, "Permitir crear documentos XML sin validar información")
        '
        'chkEmaZon
        '
        Me.chkEmaZon.AutoSize = True
        Me.chkEmaZon.Location = New System.Drawing.Point(6, 287)
        Me.chkEmaZon.Name = "chkEmaZon"
        Me.chkEmaZon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmaZon.Size = New System.Drawing.Size(261, 17)
        Me.chkEmaZon.TabIndex = 70
        Me.chkEmaZon.Text = "Utilizar correo de zona, en lugar de correo general"
        Me.ToolTip1.SetToolTip(Me.chkEmaZon, "Utilizar correo de zona, en lugar de correo general")
        '
        'chkNoTotEdoCta
        '
        Me.chkNoTotEdoCta.AutoSize = True
        Me.chkNoTotEdoCta.Location = New System.Drawing.Point(6, 421)
        Me.chkNoTotEdoCta.Name = "chkNoTotEdoCta"
        Me.chkNoTotEdoCta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoTotEdoCta.Size = New System.Drawing.Size(241, 17)
        Me.chkNoTotEdoCta.TabIndex = 47
        Me.chkNoTotEdoCta.Text = "No totalizar documentos en estado de cuenta"
        Me.ToolTip1.SetToolTip(Me.chkNoTotEdoCta, "No totalizar documentos en estado de cuenta")
        '
        'chkNoMov
        '
        Me.chkNoMov.AutoSize = True
        Me.chkNoMov.Location = New System.Drawing.Point(6, 321)
        Me.chkNoMov.Name = "chkNoMov"
        Me.chkNoMov.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoMov.Size = New System.Drawing.Size(235, 17)
        Me.chkNoMov.TabIndex = 71
        Me.chkNoMov.Text = "No cargar todos los movimientos al modificar"
        Me.ToolTip1.SetToolTip(Me.chkNoMov, "No cargar todos los movimientos al modificar")
        '
        'chkHabRec
        '
        Me.chkHabRec.AutoSize = True
        Me.chkHabRec.Location = New System.Drawing.Point(6, 304)
        Me.chkHabRec.Name = "chkHabRec"
        Me.chkHabRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHabRec.Size = New System.Drawing.Size(222, 17)
        Me.chkHabRec.TabIndex = 72
        Me.chkHabRec.Text = "Habilitar recibo de pago al registrar abono"
        Me.ToolTip1.SetToolTip(Me.chkHabRec, "Habilitar recibo de pago al registrar abono")
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 657)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(771, 10)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 119
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'chkEsp
        '
        Me.chkEsp.AutoSize = True
        Me.chkEsp.Location = New System.Drawing.Point(6, 337)
        Me.chkEsp.Name = "chkEsp"
        Me.chkEsp.Size = New System.Drawing.Size(66, 17)
        Me.chkEsp.TabIndex = 164
        Me.chkEsp.Text = "Especial"
        Me.ToolTip1.SetToolTip(Me.chkEsp, "Reporte especial en antiguedad y docuemntos")
        '
        'chkActNom
        '
        Me.chkActNom.AutoSize = True
        Me.chkActNom.Location = New System.Drawing.Point(6, 353)
        Me.chkActNom.Name = "chkActNom"
        Me.chkActNom.Size = New System.Drawing.Size(212, 17)
        Me.chkActNom.TabIndex = 165
        Me.chkActNom.Text = "Actualizar nombre del cliente al importar"
        Me.ToolTip1.SetToolTip(Me.chkActNom, "ACtualizar nombre al importar clientes.")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 20)
        Me.Label18.TabIndex = 126
        Me.Label18.Text = "Instancia RFC"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label18, "Intancia a base de datos RFC. Cuando RFC está en CEDIS.")
        '
        'txtInstRfc
        '
        Me.txtInstRfc.Location = New System.Drawing.Point(96, 216)
        Me.txtInstRfc.MaxLength = 100
        Me.txtInstRfc.Name = "txtInstRfc"
        Me.txtInstRfc.Size = New System.Drawing.Size(310, 20)
        Me.txtInstRfc.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtInstRfc, "Intancia a base de datos RFC. Cuando RFC está en CEDIS.")
        '
        'lblLoc
        '
        Me.lblLoc.Controls.Add(Me.lblNumLoc)
        Me.lblLoc.Controls.Add(Me.lblNombreLoc)
        Me.lblLoc.Controls.Add(Me.Label11)
        Me.lblLoc.Controls.Add(Me.Label13)
        Me.lblLoc.Controls.Add(Me.btnLoc)
        Me.lblLoc.Location = New System.Drawing.Point(8, 242)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(400, 60)
        Me.lblLoc.TabIndex = 3
        Me.lblLoc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Se utiliza para instalar ventas Pos en multiempresas")
        '
        'lblNumLoc
        '
        Me.lblNumLoc.Location = New System.Drawing.Point(56, 28)
        Me.lblNumLoc.Name = "lblNumLoc"
        Me.lblNumLoc.Size = New System.Drawing.Size(32, 20)
        Me.lblNumLoc.TabIndex = 35
        Me.lblNumLoc.Text = "001"
        Me.lblNumLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNumLoc, "Número de localización asignada.")
        '
        'lblNombreLoc
        '
        Me.lblNombreLoc.Location = New System.Drawing.Point(88, 28)
        Me.lblNombreLoc.Name = "lblNombreLoc"
        Me.lblNombreLoc.Size = New System.Drawing.Size(304, 20)
        Me.lblNombreLoc.TabIndex = 4
        Me.lblNombreLoc.Text = "local"
        Me.lblNombreLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNombreLoc, "Nombre de la localización asignada.")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(88, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(304, 16)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Localización"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(56, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Num"
        '
        'btnLoc
        '
        Me.btnLoc.Image = CType(resources.GetObject("btnLoc.Image"), System.Drawing.Image)
        Me.btnLoc.Location = New System.Drawing.Point(8, 12)
        Me.btnLoc.Name = "btnLoc"
        Me.btnLoc.Size = New System.Drawing.Size(40, 40)
        Me.btnLoc.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.btnLoc, "Consultar localizaciones.   Asignnar localización.")
        '
        'chkLicAlt
        '
        Me.chkLicAlt.Location = New System.Drawing.Point(392, 196)
        Me.chkLicAlt.Name = "chkLicAlt"
        Me.chkLicAlt.Size = New System.Drawing.Size(16, 24)
        Me.chkLicAlt.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.chkLicAlt, "Licencia alterna.  Comunicarse a diferente BD de operación.")
        '
        'lblLicAlt
        '
        Me.lblLicAlt.Location = New System.Drawing.Point(240, 196)
        Me.lblLicAlt.Name = "lblLicAlt"
        Me.lblLicAlt.Size = New System.Drawing.Size(40, 20)
        Me.lblLicAlt.TabIndex = 121
        Me.lblLicAlt.Text = "Lic Alt"
        Me.lblLicAlt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblLicAlt, "Licencia alterna.  Comunicarse a diferente BD de operación.")
        Me.lblLicAlt.Visible = False
        '
        'txtLicAlt
        '
        Me.txtLicAlt.Location = New System.Drawing.Point(280, 196)
        Me.txtLicAlt.MaxLength = 6
        Me.txtLicAlt.Name = "txtLicAlt"
        Me.txtLicAlt.Size = New System.Drawing.Size(48, 20)
        Me.txtLicAlt.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtLicAlt, "Licencia alterna.  Comunicarse a diferente BD de operación.")
        Me.txtLicAlt.Visible = False
        '
        'label25
        '
        Me.label25.Location = New System.Drawing.Point(8, 116)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(88, 20)
        Me.label25.TabIndex = 119
        Me.label25.Text = "Recibo"
        Me.label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.label25, "Recibo")
        '
        'txtRec
        '
        Me.txtRec.Location = New System.Drawing.Point(96, 116)
        Me.txtRec.MaxLength = 3
        Me.txtRec.Name = "txtRec"
        Me.txtRec.Size = New System.Drawing.Size(24, 20)
        Me.txtRec.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtRec, "Formato de Recibo de Abonos")
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(248, 16)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "Método para determinar fechas de vencimiento"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label26, "Método para determinar fechas de vencimiento en cargos múltiples")
        '
        'rad2
        '
        Me.rad2.Location = New System.Drawing.Point(152, 32)
        Me.rad2.Name = "rad2"
        Me.rad2.Size = New System.Drawing.Size(104, 16)
        Me.rad2.TabIndex = 3
        Me.rad2.Text = "Dias de crédito"
        Me.ToolTip1.SetToolTip(Me.rad2, "Calcular las fechas de acuerdo a los dias de crédito")
        '
        'rad1
        '
        Me.rad1.Checked = True
        Me.rad1.Location = New System.Drawing.Point(8, 32)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(88, 16)
        Me.rad1.TabIndex = 0
        Me.rad1.TabStop = True
        Me.rad1.Text = "Dia del mes"
        Me.ToolTip1.SetToolTip(Me.rad1, "Calcular las fechas de acuerdo al dia de vencimiento")
        '
        'txtPolCar
        '
        Me.txtPolCar.ContextMenu = Me.cmnTipPol2
        Me.txtPolCar.Location = New System.Drawing.Point(96, 156)
        Me.txtPolCar.MaxLength = 2
        Me.txtPolCar.Name = "txtPolCar"
        Me.txtPolCar.Size = New System.Drawing.Size(24, 20)
        Me.txtPolCar.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtPolCar, "Clic derecho para consultar tipos de póliza")
        '
        'cmnTipPol2
        '
        Me.cmnTipPol2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConTipPol2})
        '
        'mnuConTipPol2
        '
        Me.mnuConTipPol2.Index = 0
        Me.mnuConTipPol2.Text = "&Consultar tipos de póliza"
        '
        'lblPolCar
        '
        Me.lblPolCar.Location = New System.Drawing.Point(120, 156)
        Me.lblPolCar.Name = "lblPolCar"
        Me.lblPolCar.Size = New System.Drawing.Size(208, 20)
        Me.lblPolCar.TabIndex = 112
        Me.lblPolCar.Text = "VENTAS"
        Me.lblPolCar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblPolCar, "Descripción del tipo de póliza de ventas / facturación.  Cargos.")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 20)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Póliza Ventas"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label12, "Tipo de póliza de ventas / facturación .  Cargos.")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 20)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Iva %"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label9, "Porcentaje de iva para aplicación contable")
        '
        'txtIva
        '
        Me.txtIva.Location = New System.Drawing.Point(96, 196)
        Me.txtIva.MaxLength = 7
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(48, 20)
        Me.txtIva.TabIndex = 9
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIva, "Porcentaje de iva para aplicación contable")
        '
        'txtPolAbo
        '
        Me.txtPolAbo.ContextMenu = Me.cmnTipPol
        Me.txtPolAbo.Location = New System.Drawing.Point(96, 176)
        Me.txtPolAbo.MaxLength = 2
        Me.txtPolAbo.Name = "txtPolAbo"
        Me.txtPolAbo.Size = New System.Drawing.Size(24, 20)
        Me.txtPolAbo.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtPolAbo, "Clic derecho para consultar tipos de póliza")
        '
        'cmnTipPol
        '
        Me.cmnTipPol.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuConTipPol})
        '
        'cmnuConTipPol
        '
        Me.cmnuConTipPol.Index = 0
        Me.cmnuConTipPol.Text = "&Consultar tipos de póliza"
        '
        'lblPolAbo
        '
        Me.lblPolAbo.Location = New System.Drawing.Point(120, 176)
        Me.lblPolAbo.Name = "lblPolAbo"
        Me.lblPolAbo.Size = New System.Drawing.Size(208, 20)
        Me.lblPolAbo.TabIndex = 107
        Me.lblPolAbo.Text = "INGRESOS"
        Me.lblPolAbo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblPolAbo, "Descripción del tipo de póliza de ingresos.  Abonos.")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 20)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "Póliza Ingresos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "Tipo de póliza de ingresos. Abonos")
        '
        'PicLogoBanco
        '
        Me.PicLogoBanco.Image = CType(resources.GetObject("PicLogoBanco.Image"), System.Drawing.Image)
        Me.PicLogoBanco.Location = New System.Drawing.Point(128, 132)
        Me.PicLogoBanco.Name = "PicLogoBanco"
        Me.PicLogoBanco.Size = New System.Drawing.Size(136, 24)
        Me.PicLogoBanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoBanco.TabIndex = 83
        Me.PicLogoBanco.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicLogoBanco, "Logo del banco")
        '
        'txtBan
        '
        Me.txtBan.ContextMenu = Me.cmnBan
        Me.txtBan.Location = New System.Drawing.Point(96, 136)
        Me.txtBan.MaxLength = 2
        Me.txtBan.Name = "txtBan"
        Me.txtBan.Size = New System.Drawing.Size(24, 20)
        Me.txtBan.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtBan, "Clic derecho para consultar bancos")
        '
        'cmnBan
        '
        Me.cmnBan.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuConCatCen})
        '
        'cmnuConCatCen
        '
        Me.cmnuConCatCen.Index = 0
        Me.cmnuConCatCen.Text = "&Consultar bancos"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 20)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Edo de Cta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label3, "Estado de cuenta")
        '
        'txtImp
        '
        Me.txtImp.Location = New System.Drawing.Point(48, 27)
        Me.txtImp.MaxLength = 12
        Me.txtImp.Name = "txtImp"
        Me.txtImp.Size = New System.Drawing.Size(80, 20)
        Me.txtImp.TabIndex = 1
        Me.txtImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtImp, "Importe a filtrar")
        '
        'cmbSigno
        '
        Me.cmbSigno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSigno.ItemHeight = 13
        Me.cmbSigno.Items.AddRange(New Object() {"", ">", "<", "=", ">=", "<="})
        Me.cmbSigno.Location = New System.Drawing.Point(8, 27)
        Me.cmbSigno.Name = "cmbSigno"
        Me.cmbSigno.Size = New System.Drawing.Size(40, 21)
        Me.cmbSigno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbSigno, "Signo de comparación")
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120, 16)
        Me.Label33.TabIndex = 150
        Me.Label33.Text = "Filtrar por Saldo"
        Me.ToolTip1.SetToolTip(Me.Label33, "Filtrar por saldo")
        '
        'lblSel
        '
        Me.lblSel.Location = New System.Drawing.Point(120, 76)
        Me.lblSel.Name = "lblSel"
        Me.lblSel.Size = New System.Drawing.Size(248, 20)
        Me.lblSel.TabIndex = 77
        Me.lblSel.Text = "SELECCION"
        Me.lblSel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSel, "Descripción de la selección")
        '
        'lblGpo
        '
        Me.lblGpo.Location = New System.Drawing.Point(120, 56)
        Me.lblGpo.Name = "lblGpo"
        Me.lblGpo.Size = New System.Drawing.Size(248, 20)
        Me.lblGpo.TabIndex = 76
        Me.lblGpo.Text = "GRUPO"
        Me.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblGpo, "Descirpción del grupo")
        '
        'txtDig
        '
        Me.txtDig.Location = New System.Drawing.Point(96, 36)
        Me.txtDig.MaxLength = 2
        Me.txtDig.Name = "txtDig"
        Me.txtDig.Size = New System.Drawing.Size(24, 20)
        Me.txtDig.TabIndex = 1
        Me.txtDig.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDig, "Número de dígitos del documento")
        '
        'txtGpo
        '
        Me.txtGpo.ContextMenu = Me.cmnuConGpo
        Me.txtGpo.Location = New System.Drawing.Point(96, 56)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(24, 20)
        Me.txtGpo.TabIndex = 2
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
        Me.txtSel.Location = New System.Drawing.Point(96, 76)
        Me.txtSel.MaxLength = 3
        Me.txtSel.Name = "txtSel"
        Me.txtSel.Size = New System.Drawing.Size(24, 20)
        Me.txtSel.TabIndex = 3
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
        'txtForFac
        '
        Me.txtForFac.Location = New System.Drawing.Point(96, 96)
        Me.txtForFac.MaxLength = 3
        Me.txtForFac.Name = "txtForFac"
        Me.txtForFac.Size = New System.Drawing.Size(24, 20)
        Me.txtForFac.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtForFac, "Formato de Estado de Cuenta")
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
        'chkFiltro
        '
        Me.chkFiltro.AutoSize = True
        Me.chkFiltro.Location = New System.Drawing.Point(6, 438)
        Me.chkFiltro.Name = "chkFiltro"
        Me.chkFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFiltro.Size = New System.Drawing.Size(142, 17)
        Me.chkFiltro.TabIndex = 166
        Me.chkFiltro.Text = "Utilizar filtro en consultas"
        Me.ToolTip1.SetToolTip(Me.chkFiltro, "No filtrar al momento. Utilizar botón filtro.")
        '
        'fraCta
        '
        Me.fraCta.Controls.Add(Me.Label7)
        Me.fraCta.Controls.Add(Me.lblDesc)
        Me.fraCta.Controls.Add(Me.Label10)
        Me.fraCta.Controls.Add(Me.fraCuenta)
        Me.fraCta.Location = New System.Drawing.Point(8, 333)
        Me.fraCta.Name = "fraCta"
        Me.fraCta.Size = New System.Drawing.Size(448, 56)
        Me.fraCta.TabIndex = 4
        Me.fraCta.TabStop = False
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
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.lblDesY)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 457)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(448, 56)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtCc1y)
        Me.GroupBox9.Controls.Add(Me.txtCc4y)
        Me.GroupBox9.Controls.Add(Me.txtCc3y)
        Me.GroupBox9.Controls.Add(Me.txtCc2y)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(144, 32)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblDescX)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 395)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 56)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtCc1x)
        Me.GroupBox6.Controls.Add(Me.txtCc4x)
        Me.GroupBox6.Controls.Add(Me.txtCc3x)
        Me.GroupBox6.Controls.Add(Me.txtCc2x)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(144, 32)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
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
        Me.imlToolBar.Images.SetKeyName(11, "untitled.png")
        Me.imlToolBar.Images.SetKeyName(12, "Access_022.ico")
        Me.imlToolBar.Images.SetKeyName(13, "thV4E1HMNM.jpg")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(759, 561)
        Me.TabControl1.TabIndex = 120
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(751, 535)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Parámetros"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.panCnt)
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.txtInstRfc)
        Me.GroupBox2.Controls.Add(Me.lblLoc)
        Me.GroupBox2.Controls.Add(Me.fraCta)
        Me.GroupBox2.Controls.Add(Me.chkLicAlt)
        Me.GroupBox2.Controls.Add(Me.lblLicAlt)
        Me.GroupBox2.Controls.Add(Me.txtLicAlt)
        Me.GroupBox2.Controls.Add(Me.label25)
        Me.GroupBox2.Controls.Add(Me.txtRec)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.txtPolCar)
        Me.GroupBox2.Controls.Add(Me.lblPolCar)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtIva)
        Me.GroupBox2.Controls.Add(Me.txtPolAbo)
        Me.GroupBox2.Controls.Add(Me.lblPolAbo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.PicLogoBanco)
        Me.GroupBox2.Controls.Add(Me.txtBan)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.fraDiasRot)
        Me.GroupBox2.Controls.Add(Me.lblSel)
        Me.GroupBox2.Controls.Add(Me.lblGpo)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtTca)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtDig)
        Me.GroupBox2.Controls.Add(Me.txtGpo)
        Me.GroupBox2.Controls.Add(Me.txtSel)
        Me.GroupBox2.Controls.Add(Me.txtForFac)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(740, 526)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'panCnt
        '
        Me.panCnt.Controls.Add(Me.lblBDCnt)
        Me.panCnt.Controls.Add(Me.PictureBox2)
        Me.panCnt.Location = New System.Drawing.Point(678, 463)
        Me.panCnt.Name = "panCnt"
        Me.panCnt.Size = New System.Drawing.Size(48, 45)
        Me.panCnt.TabIndex = 127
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
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.rad2)
        Me.GroupBox5.Controls.Add(Me.rad1)
        Me.GroupBox5.Location = New System.Drawing.Point(470, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 56)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 20)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "Banco"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraDiasRot
        '
        Me.fraDiasRot.Controls.Add(Me.txtImp)
        Me.fraDiasRot.Controls.Add(Me.cmbSigno)
        Me.fraDiasRot.Controls.Add(Me.Label33)
        Me.fraDiasRot.Location = New System.Drawing.Point(598, 78)
        Me.fraDiasRot.Name = "fraDiasRot"
        Me.fraDiasRot.Size = New System.Drawing.Size(136, 58)
        Me.fraDiasRot.TabIndex = 2
        Me.fraDiasRot.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 20)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Selección"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 20)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Grupo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Tipo de cambio"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTca
        '
        Me.txtTca.Location = New System.Drawing.Point(96, 16)
        Me.txtTca.MaxLength = 12
        Me.txtTca.Name = "txtTca"
        Me.txtTca.Size = New System.Drawing.Size(72, 20)
        Me.txtTca.TabIndex = 0
        Me.txtTca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Dígitos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(751, 535)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Opciones"
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.chkJr)
        Me.Panel2.Controls.Add(Me.chkNoCalc)
        Me.Panel2.Location = New System.Drawing.Point(383, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360, 521)
        Me.Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.chkFiltro)
        Me.Panel1.Controls.Add(Me.chkNoTotEdoCta)
        Me.Panel1.Controls.Add(Me.chkIntCnt)
        Me.Panel1.Controls.Add(Me.chkActNom)
        Me.Panel1.Controls.Add(Me.chkExhEdoCta)
        Me.Panel1.Controls.Add(Me.chkBorPol)
        Me.Panel1.Controls.Add(Me.chkNoBorDocPag)
        Me.Panel1.Controls.Add(Me.chkEsp)
        Me.Panel1.Controls.Add(Me.chkCancPol)
        Me.Panel1.Controls.Add(Me.chkExhRec)
        Me.Panel1.Controls.Add(Me.chkHabRec)
        Me.Panel1.Controls.Add(Me.chkPagCom)
        Me.Panel1.Controls.Add(Me.chkNoMov)
        Me.Panel1.Controls.Add(Me.chkImpPol)
        Me.Panel1.Controls.Add(Me.chkEmaZon)
        Me.Panel1.Controls.Add(Me.chkImpRec)
        Me.Panel1.Controls.Add(Me.chkNoValFolFis)
        Me.Panel1.Controls.Add(Me.chkPagMay)
        Me.Panel1.Controls.Add(Me.chkHabCapIva)
        Me.Panel1.Controls.Add(Me.chkPagMul)
        Me.Panel1.Controls.Add(Me.chkAplIva)
        Me.Panel1.Controls.Add(Me.chkLey)
        Me.Panel1.Controls.Add(Me.chkHabAnt)
        Me.Panel1.Controls.Add(Me.chkNoNom)
        Me.Panel1.Controls.Add(Me.chkRegTod)
        Me.Panel1.Controls.Add(Me.chkSolNum)
        Me.Panel1.Controls.Add(Me.chkUnaPol)
        Me.Panel1.Controls.Add(Me.chkNoCnt)
        Me.Panel1.Location = New System.Drawing.Point(7, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 522)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.GuardarToolStripButton, Me.AltaLocToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.TransferirToolStripButton, Me.AuditarCxcToolStripButton1, Me.RegistrarToolStripButton1, Me.AuditarFacToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(771, 44)
        Me.ToolStrip1.TabIndex = 224
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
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
        'AltaLocToolStripButton
        '
        Me.AltaLocToolStripButton.Image = CType(resources.GetObject("AltaLocToolStripButton.Image"), System.Drawing.Image)
        Me.AltaLocToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AltaLocToolStripButton.Name = "AltaLocToolStripButton"
        Me.AltaLocToolStripButton.Size = New System.Drawing.Size(32, 41)
        Me.AltaLocToolStripButton.Text = "&Alta"
        Me.AltaLocToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AltaLocToolStripButton.ToolTipText = "Alta de localizaciones"
        '
        'BorrarToolStripButton
        '
        Me.BorrarToolStripButton.Image = CType(resources.GetObject("BorrarToolStripButton.Image"), System.Drawing.Image)
        Me.BorrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton.Name = "BorrarToolStripButton"
        Me.BorrarToolStripButton.Size = New System.Drawing.Size(39, 41)
        Me.BorrarToolStripButton.Text = "&Local"
        Me.BorrarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BorrarToolStripButton.ToolTipText = "Borrar localizaciones asignadas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'TransferirToolStripButton
        '
        Me.TransferirToolStripButton.Image = CType(resources.GetObject("TransferirToolStripButton.Image"), System.Drawing.Image)
        Me.TransferirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TransferirToolStripButton.Name = "TransferirToolStripButton"
        Me.TransferirToolStripButton.Size = New System.Drawing.Size(60, 41)
        Me.TransferirToolStripButton.Text = "&Transferir"
        Me.TransferirToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TransferirToolStripButton.ToolTipText = "Transferir Ventas"
        '
        'AuditarCxcToolStripButton1
        '
        Me.AuditarCxcToolStripButton1.Image = CType(resources.GetObject("AuditarCxcToolStripButton1.Image"), System.Drawing.Image)
        Me.AuditarCxcToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AuditarCxcToolStripButton1.Name = "AuditarCxcToolStripButton1"
        Me.AuditarCxcToolStripButton1.Size = New System.Drawing.Size(72, 41)
        Me.AuditarCxcToolStripButton1.Text = "&Auditar Cxc"
        Me.AuditarCxcToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AuditarCxcToolStripButton1.ToolTipText = "Auditar en Cxc"
        '
        'RegistrarToolStripButton1
        '
        Me.RegistrarToolStripButton1.Image = CType(resources.GetObject("RegistrarToolStripButton1.Image"), System.Drawing.Image)
        Me.RegistrarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RegistrarToolStripButton1.Name = "RegistrarToolStripButton1"
        Me.RegistrarToolStripButton1.Size = New System.Drawing.Size(57, 41)
        Me.RegistrarToolStripButton1.Text = "&Registrar"
        Me.RegistrarToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RegistrarToolStripButton1.ToolTipText = "Registrar facturas en Rfc no registrados en Cxc"
        '
        'AuditarFacToolStripButton1
        '
        Me.AuditarFacToolStripButton1.Image = CType(resources.GetObject("AuditarFacToolStripButton1.Image"), System.Drawing.Image)
        Me.AuditarFacToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AuditarFacToolStripButton1.Name = "AuditarFacToolStripButton1"
        Me.AuditarFacToolStripButton1.Size = New System.Drawing.Size(71, 41)
        Me.AuditarFacToolStripButton1.Text = "&Auditar Fac"
        Me.AuditarFacToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AuditarFacToolStripButton1.ToolTipText = "Auditar facturas"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(29, 631)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 238
        Me.PicLogo.TabStop = False
        '
        'frmCxc_ManParametros
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(771, 667)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ManParametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Parámetros "
        Me.cmsCatCtay.ResumeLayout(False)
        Me.lblLoc.ResumeLayout(False)
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCta.ResumeLayout(False)
        Me.fraCuenta.ResumeLayout(False)
        Me.fraCuenta.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panCnt.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.fraDiasRot.ResumeLayout(False)
        Me.fraDiasRot.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
