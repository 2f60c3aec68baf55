Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultarBancos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
    Friend WithEvents Clave As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombreX As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdBan As System.Windows.Forms.DataGrid
    Friend WithEvents Numero As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sucursal As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CtaBancaria As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Moneda As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CtaContab As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CompDlls As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Folio As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents SatNomBan As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents SatCveBan As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NacExt As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Digito As WelnoNo.DataGridTextBoxColumnNoActiveCell

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarBancos))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdBan = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Numero = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.NacExt = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.NombreX = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Sucursal = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.CtaBancaria = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Moneda = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.CtaContab = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.CompDlls = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Folio = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Digito = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.SatCveBan = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.SatNomBan = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdBan, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtNombre.Size = New System.Drawing.Size(240, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción del centro de costo")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(536, 608)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(256, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Búsqueda por nombre"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdBan)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(784, 552)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdBan
        '
        Me.grdBan.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdBan.CaptionForeColor = System.Drawing.Color.White
        Me.grdBan.CaptionVisible = False
        Me.grdBan.DataMember = ""
        Me.grdBan.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdBan.Location = New System.Drawing.Point(10, 19)
        Me.grdBan.Name = "grdBan"
        Me.grdBan.ReadOnly = True
        Me.grdBan.Size = New System.Drawing.Size(768, 526)
        Me.grdBan.TabIndex = 57
        Me.grdBan.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdBan
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Numero, Me.NacExt, Me.NombreX, Me.Sucursal, Me.CtaBancaria, Me.Moneda, Me.CtaContab, Me.CompDlls, Me.Folio, Me.Digito, Me.SatCveBan, Me.SatNomBan})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "grdBan"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Numero
        '
        Me.Numero.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Numero.Format = ""
        Me.Numero.FormatInfo = Nothing
        Me.Numero.HeaderText = "Banco"
        Me.Numero.MappingName = "aNum"
        Me.Numero.NullText = ""
        Me.Numero.ReadOnly = True
        Me.Numero.Width = 40
        '
        'NacExt
        '
        Me.NacExt.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.NacExt.Format = ""
        Me.NacExt.FormatInfo = Nothing
        Me.NacExt.HeaderText = "B"
        Me.NacExt.MappingName = "aNalExt"
        Me.NacExt.NullText = ""
        Me.NacExt.ReadOnly = True
        Me.NacExt.Width = 30
        '
        'NombreX
        '
        Me.NombreX.Format = ""
        Me.NombreX.FormatInfo = Nothing
        Me.NombreX.HeaderText = "Nombre del Banco"
        Me.NombreX.MappingName = "aNom"
        Me.NombreX.NullText = ""
        Me.NombreX.ReadOnly = True
        Me.NombreX.Width = 190
        '
        'Sucursal
        '
        Me.Sucursal.Format = ""
        Me.Sucursal.FormatInfo = Nothing
        Me.Sucursal.HeaderText = "Sucursal"
        Me.Sucursal.MappingName = "aSuc"
        Me.Sucursal.NullText = ""
        Me.Sucursal.ReadOnly = True
        Me.Sucursal.Width = 300
        '
        'CtaBancaria
        '
        Me.CtaBancaria.Format = ""
        Me.CtaBancaria.FormatInfo = Nothing
        Me.CtaBancaria.HeaderText = "Cuenta"
        Me.CtaBancaria.MappingName = "aCtb"
        Me.CtaBancaria.NullText = ""
        Me.CtaBancaria.ReadOnly = True
        Me.CtaBancaria.Width = 120
        '
        'Moneda
        '
        Me.Moneda.Format = ""
        Me.Moneda.FormatInfo = Nothing
        Me.Moneda.HeaderText = "Moneda"
        Me.Moneda.MappingName = "aMon"
        Me.Moneda.NullText = ""
        Me.Moneda.ReadOnly = True
        Me.Moneda.Width = 60
        '
        'CtaContab
        '
        Me.CtaContab.Format = ""
        Me.CtaContab.FormatInfo = Nothing
        Me.CtaContab.HeaderText = "Cuenta Contable"
        Me.CtaContab.MappingName = "aCtc"
        Me.CtaContab.NullText = ""
        Me.CtaContab.ReadOnly = True
        Me.CtaContab.Width = 115
        '
        'CompDlls
        '
        Me.CompDlls.Format = ""
        Me.CompDlls.FormatInfo = Nothing
        Me.CompDlls.HeaderText = "Cuenta Comp Dlls"
        Me.CompDlls.MappingName = "aCtd"
        Me.CompDlls.NullText = ""
        Me.CompDlls.ReadOnly = True
        Me.CompDlls.Width = 115
        '
        'Folio
        '
        Me.Folio.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Folio.Format = ""
        Me.Folio.FormatInfo = Nothing
        Me.Folio.HeaderText = "Folio ."
        Me.Folio.MappingName = "aFol"
        Me.Folio.NullText = ""
        Me.Folio.ReadOnly = True
        Me.Folio.Width = 50
        '
        'Digito
        '
        Me.Digito.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Digito.Format = ""
        Me.Digito.FormatInfo = Nothing
        Me.Digito.HeaderText = "Digito"
        Me.Digito.MappingName = "aDig"
        Me.Digito.NullText = ""
        Me.Digito.ReadOnly = True
        Me.Digito.Width = 40
        '
        'SatCveBan
        '
        Me.SatCveBan.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SatCveBan.Format = ""
        Me.SatCveBan.FormatInfo = Nothing
        Me.SatCveBan.HeaderText = "Cve"
        Me.SatCveBan.MappingName = "aSatCveBan"
        Me.SatCveBan.NullText = ""
        Me.SatCveBan.ReadOnly = True
        Me.SatCveBan.Width = 40
        '
        'SatNomBan
        '
        Me.SatNomBan.Format = ""
        Me.SatNomBan.FormatInfo = Nothing
        Me.SatNomBan.HeaderText = "Nombre Banco SAT"
        Me.SatNomBan.MappingName = "aSatNomBan"
        Me.SatNomBan.NullText = ""
        Me.SatNomBan.Width = 150
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(798, 44)
        Me.ToolStrip1.TabIndex = 211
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
        Me.PicLogo.Location = New System.Drawing.Point(18, 634)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 212
        Me.PicLogo.TabStop = False
        '
        'frmCxc_ConsultarBancos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(798, 668)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarBancos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas Por Cobrar - Consultar Bancos"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdBan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
