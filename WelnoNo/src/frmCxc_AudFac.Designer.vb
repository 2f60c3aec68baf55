Imports System.Data.Sql
Imports System.Data.SqlClient

Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_AudFac
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_AudFac))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Fac = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Ser = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Cli = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Rfc = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Nom = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Tkt = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Subt = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Iva = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Tot = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Prop = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.FecTkt = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.FecFac = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Dias = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.Uuid = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.lblReg = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPro = New System.Windows.Forms.Label
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblIva = New System.Windows.Forms.Label
        Me.lblSub = New System.Windows.Forms.Label
        Me.cmbFil = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.AuditoriaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCdx)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1001, 562)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCdx.CaptionVisible = False
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(7, 13)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(988, 543)
        Me.grdCdx.TabIndex = 0
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Fac, Me.Ser, Me.Cli, Me.Rfc, Me.Nom, Me.Tkt, Me.Subt, Me.Iva, Me.Tot, Me.Prop, Me.FecTkt, Me.FecFac, Me.Dias, Me.Uuid})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Fac
        '
        Me.Fac.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Fac.Format = ""
        Me.Fac.FormatInfo = Nothing
        Me.Fac.HeaderText = "Factura  ."
        Me.Fac.MappingName = "aFac"
        Me.Fac.NullText = ""
        Me.Fac.ReadOnly = True
        Me.Fac.Width = 60
        '
        'Ser
        '
        Me.Ser.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Ser.Format = ""
        Me.Ser.FormatInfo = Nothing
        Me.Ser.HeaderText = "Ser"
        Me.Ser.MappingName = "aSer"
        Me.Ser.NullText = ""
        Me.Ser.ReadOnly = True
        Me.Ser.Width = 35
        '
        'Cli
        '
        Me.Cli.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Cli.Format = ""
        Me.Cli.FormatInfo = Nothing
        Me.Cli.HeaderText = "Cli  ."
        Me.Cli.MappingName = "aCli"
        Me.Cli.NullText = ""
        Me.Cli.ReadOnly = True
        Me.Cli.Width = 45
        '
        'Rfc
        '
        Me.Rfc.Format = ""
        Me.Rfc.FormatInfo = Nothing
        Me.Rfc.HeaderText = "    Rfc"
        Me.Rfc.MappingName = "aRfc"
        Me.Rfc.NullText = ""
        Me.Rfc.ReadOnly = True
        Me.Rfc.Width = 101
        '
        'Nom
        '
        Me.Nom.Format = ""
        Me.Nom.FormatInfo = Nothing
        Me.Nom.HeaderText = "Nombre del cliente"
        Me.Nom.MappingName = "aNom"
        Me.Nom.NullText = ""
        Me.Nom.ReadOnly = True
        Me.Nom.Width = 199
        '
        'Tkt
        '
        Me.Tkt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Tkt.Format = ""
        Me.Tkt.FormatInfo = Nothing
        Me.Tkt.HeaderText = "Ticket  ."
        Me.Tkt.MappingName = "aFol"
        Me.Tkt.NullText = ""
        Me.Tkt.ReadOnly = True
        Me.Tkt.Width = 60
        '
        'Subt
        '
        Me.Subt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Subt.Format = "#,##0.00"
        Me.Subt.FormatInfo = Nothing
        Me.Subt.HeaderText = "Subtotal  ."
        Me.Subt.MappingName = "aSub"
        Me.Subt.NullText = ""
        Me.Subt.ReadOnly = True
        Me.Subt.Width = 75
        '
        'Iva
        '
        Me.Iva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Iva.Format = "#,##0.00"
        Me.Iva.FormatInfo = Nothing
        Me.Iva.HeaderText = "Iva  ."
        Me.Iva.MappingName = "Aiva"
        Me.Iva.NullText = ""
        Me.Iva.ReadOnly = True
        Me.Iva.Width = 75
        '
        'Tot
        '
        Me.Tot.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Tot.Format = "#,##0.00"
        Me.Tot.FormatInfo = Nothing
        Me.Tot.HeaderText = "Total  ."
        Me.Tot.MappingName = "aTot"
        Me.Tot.NullText = ""
        Me.Tot.ReadOnly = True
        Me.Tot.Width = 75
        '
        'Prop
        '
        Me.Prop.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Prop.Format = "#,##0.00"
        Me.Prop.FormatInfo = Nothing
        Me.Prop.HeaderText = "Porpina  ."
        Me.Prop.MappingName = "aPro"
        Me.Prop.NullText = ""
        Me.Prop.ReadOnly = True
        Me.Prop.Width = 65
        '
        'FecTkt
        '
        Me.FecTkt.Format = ""
        Me.FecTkt.FormatInfo = Nothing
        Me.FecTkt.HeaderText = "Fecha Tkt"
        Me.FecTkt.MappingName = "aFecTkt"
        Me.FecTkt.NullText = ""
        Me.FecTkt.ReadOnly = True
        Me.FecTkt.Width = 70
        '
        'FecFac
        '
        Me.FecFac.Format = ""
        Me.FecFac.FormatInfo = Nothing
        Me.FecFac.HeaderText = "Fecha Fac"
        Me.FecFac.MappingName = "aFecFac"
        Me.FecFac.NullText = ""
        Me.FecFac.ReadOnly = True
        Me.FecFac.Width = 70
        '
        'Dias
        '
        Me.Dias.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dias.Format = ""
        Me.Dias.FormatInfo = Nothing
        Me.Dias.HeaderText = "Días  ."
        Me.Dias.MappingName = "aDia"
        Me.Dias.NullText = ""
        Me.Dias.ReadOnly = True
        Me.Dias.Width = 40
        '
        'Uuid
        '
        Me.Uuid.Format = ""
        Me.Uuid.FormatInfo = Nothing
        Me.Uuid.HeaderText = "      Folio fiscal (UUID)"
        Me.Uuid.MappingName = "aUuid"
        Me.Uuid.NullText = ""
        Me.Uuid.ReadOnly = True
        Me.Uuid.Width = 250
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
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "CFD.jpg")
        Me.imlToolBar.Images.SetKeyName(13, "{TEXT0.ICO")
        Me.imlToolBar.Images.SetKeyName(14, "MAIL01A.ICO")
        Me.imlToolBar.Images.SetKeyName(15, "Sat.ico")
        Me.imlToolBar.Images.SetKeyName(16, "pdf_review.gif")
        Me.imlToolBar.Images.SetKeyName(17, "HELP.BMP")
        Me.imlToolBar.Images.SetKeyName(18, "Cfdi.jpg")
        Me.imlToolBar.Images.SetKeyName(19, "Internet.bmp")
        Me.imlToolBar.Images.SetKeyName(20, "INSTALL.BMP")
        Me.imlToolBar.Images.SetKeyName(21, "APPTL.ICO")
        Me.imlToolBar.Images.SetKeyName(22, "EMAIL1.ICO")
        Me.imlToolBar.Images.SetKeyName(23, "Mail.gif")
        Me.imlToolBar.Images.SetKeyName(24, "Xml.ico")
        Me.imlToolBar.Images.SetKeyName(25, "thV4E1HMNM.jpg")
        Me.imlToolBar.Images.SetKeyName(26, "Factura.jpg")
        Me.imlToolBar.Images.SetKeyName(27, "Cfdi2.bmp")
        Me.imlToolBar.Images.SetKeyName(28, "ORDERS.ICO")
        '
        'lblReg
        '
        Me.lblReg.Location = New System.Drawing.Point(464, 31)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(53, 16)
        Me.lblReg.TabIndex = 166
        Me.lblReg.Text = "99999"
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblPro)
        Me.GroupBox2.Controls.Add(Me.lblTot)
        Me.GroupBox2.Controls.Add(Me.lblIva)
        Me.GroupBox2.Controls.Add(Me.lblSub)
        Me.GroupBox2.Controls.Add(Me.cmbFil)
        Me.GroupBox2.Controls.Add(Me.lblReg)
        Me.GroupBox2.Location = New System.Drawing.Point(482, 612)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(525, 59)
        Me.GroupBox2.TabIndex = 167
        Me.GroupBox2.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 18)
        Me.Label9.TabIndex = 177
        Me.Label9.Text = "Filtro"
        Me.ToolTip1.SetToolTip(Me.Label9, "SubTotal")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(464, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 18)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "Facturas"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label8, "SubTotal")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(380, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 18)
        Me.Label7.TabIndex = 175
        Me.Label7.Text = "Propina"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label7, "SubTotal")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(296, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 18)
        Me.Label6.TabIndex = 174
        Me.Label6.Text = "Total"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label6, "SubTotal")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(212, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 18)
        Me.Label5.TabIndex = 173
        Me.Label5.Text = "Iva"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "SubTotal")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(129, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 18)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Subtotal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label1, "SubTotal")
        '
        'lblPro
        '
        Me.lblPro.Location = New System.Drawing.Point(380, 31)
        Me.lblPro.Name = "lblPro"
        Me.lblPro.Size = New System.Drawing.Size(84, 18)
        Me.lblPro.TabIndex = 171
        Me.lblPro.Text = "99,999,999.99"
        Me.lblPro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPro, "Propina")
        '
        'lblTot
        '
        Me.lblTot.Location = New System.Drawing.Point(296, 31)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(84, 18)
        Me.lblTot.TabIndex = 170
        Me.lblTot.Text = "99,999,999.99"
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTot, "Total")
        '
        'lblIva
        '
        Me.lblIva.Location = New System.Drawing.Point(212, 31)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(84, 18)
        Me.lblIva.TabIndex = 169
        Me.lblIva.Text = "99,999,999.99"
        Me.lblIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIva, "Iva")
        '
        'lblSub
        '
        Me.lblSub.Location = New System.Drawing.Point(129, 30)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(84, 18)
        Me.lblSub.TabIndex = 168
        Me.lblSub.Text = "99,999,999.99"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSub, "SubTotal")
        '
        'cmbFil
        '
        Me.cmbFil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFil.FormattingEnabled = True
        Me.cmbFil.Items.AddRange(New Object() {"Facturas a crédito", "Tickets facturados", "Facturas sin ticket", "No existe cliente Cxc"})
        Me.cmbFil.Location = New System.Drawing.Point(8, 30)
        Me.cmbFil.Name = "cmbFil"
        Me.cmbFil.Size = New System.Drawing.Size(121, 21)
        Me.cmbFil.TabIndex = 167
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(8, 30)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaIni.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.dtpFechaIni, "Fecha inicial")
        Me.dtpFechaIni.Value = New Date(2000, 1, 1, 10, 39, 0, 0)
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(96, 30)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaFin.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.dtpFechaFin, "Fecha final")
        Me.dtpFechaFin.Value = New Date(2099, 12, 31, 17, 8, 0, 0)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.dtpFechaIni)
        Me.GroupBox5.Controls.Add(Me.dtpFechaFin)
        Me.GroupBox5.Location = New System.Drawing.Point(285, 612)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(194, 59)
        Me.GroupBox5.TabIndex = 169
        Me.GroupBox5.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(96, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "a fecha "
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "de fecha"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.AuditoriaToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 44)
        Me.ToolStrip1.TabIndex = 195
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
        'AuditoriaToolStripButton
        '
        Me.AuditoriaToolStripButton.Image = CType(resources.GetObject("AuditoriaToolStripButton.Image"), System.Drawing.Image)
        Me.AuditoriaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AuditoriaToolStripButton.Name = "AuditoriaToolStripButton"
        Me.AuditoriaToolStripButton.Size = New System.Drawing.Size(50, 41)
        Me.AuditoriaToolStripButton.Text = "&Auditar"
        Me.AuditoriaToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AuditoriaToolStripButton.ToolTipText = "Auditoria de facturación"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(24, 641)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 196
        Me.PicLogo.TabStop = False
        '
        'frmCxc_AudFac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 683)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_AudFac"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Facturación - Auditoría de facturación"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Fac As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cli As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Rfc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tkt As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Subt As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Iva As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tot As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Prop As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecTkt As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents FecFac As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Dias As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Uuid As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFil As System.Windows.Forms.ComboBox
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents lblPro As System.Windows.Forms.Label
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents lblIva As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Ser As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AuditoriaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
End Class
End Namespace
