Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_AltaCiudades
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtClaveCiudad As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmnuConsultarCiudades As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cstrNombreEstado As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents cstrNombreCiudad As ControlTextBoxStringNup.clase_TextBoxStringNup
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents cstrNomPais As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConsultaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cstrNombrePais As ControlTextBoxString.clase_TextBoxString

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_AltaCiudades))
        Me.cstrNomPais = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cstrNombrePais = New ControlTextBoxString.clase_TextBoxString
        Me.cstrNombreCiudad = New ControlTextBoxStringNup.clase_TextBoxStringNup
        Me.cstrNombreEstado = New ControlTextBoxString.clase_TextBoxString
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtClaveCiudad = New System.Windows.Forms.TextBox
        Me.cmnuConsultarCiudades = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ConsultaToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.cstrNomPais.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cstrNomPais
        '
        Me.cstrNomPais.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cstrNomPais.Controls.Add(Me.Label4)
        Me.cstrNomPais.Controls.Add(Me.cstrNombrePais)
        Me.cstrNomPais.Controls.Add(Me.cstrNombreCiudad)
        Me.cstrNomPais.Controls.Add(Me.cstrNombreEstado)
        Me.cstrNomPais.Controls.Add(Me.Label3)
        Me.cstrNomPais.Controls.Add(Me.Label2)
        Me.cstrNomPais.Controls.Add(Me.Label1)
        Me.cstrNomPais.Controls.Add(Me.txtClaveCiudad)
        Me.cstrNomPais.Location = New System.Drawing.Point(12, 40)
        Me.cstrNomPais.Name = "cstrNomPais"
        Me.cstrNomPais.Size = New System.Drawing.Size(375, 283)
        Me.cstrNomPais.TabIndex = 0
        Me.cstrNomPais.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.Location = New System.Drawing.Point(21, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Pais"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "Pais")
        '
        'cstrNombrePais
        '
        Me.cstrNombrePais.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cstrNombrePais.Location = New System.Drawing.Point(24, 223)
        Me.cstrNombrePais.MaxLength = 40
        Me.cstrNombrePais.Name = "cstrNombrePais"
        Me.cstrNombrePais.Size = New System.Drawing.Size(321, 20)
        Me.cstrNombrePais.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cstrNombrePais, "Pais")
        '
        'cstrNombreCiudad
        '
        Me.cstrNombreCiudad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cstrNombreCiudad.Location = New System.Drawing.Point(25, 111)
        Me.cstrNombreCiudad.MaxLength = 40
        Me.cstrNombreCiudad.Name = "cstrNombreCiudad"
        Me.cstrNombreCiudad.Size = New System.Drawing.Size(321, 20)
        Me.cstrNombreCiudad.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cstrNombreCiudad, "Ciudad")
        '
        'cstrNombreEstado
        '
        Me.cstrNombreEstado.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cstrNombreEstado.Location = New System.Drawing.Point(24, 166)
        Me.cstrNombreEstado.MaxLength = 40
        Me.cstrNombreEstado.Name = "cstrNombreEstado"
        Me.cstrNombreEstado.Size = New System.Drawing.Size(321, 20)
        Me.cstrNombreEstado.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cstrNombreEstado, "Estado")
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.Location = New System.Drawing.Point(21, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Estado"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label3, "Estado")
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.Location = New System.Drawing.Point(21, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ciudad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.Location = New System.Drawing.Point(21, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Clave"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClaveCiudad
        '
        Me.txtClaveCiudad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtClaveCiudad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClaveCiudad.ContextMenu = Me.cmnuConsultarCiudades
        Me.txtClaveCiudad.Location = New System.Drawing.Point(24, 55)
        Me.txtClaveCiudad.MaxLength = 3
        Me.txtClaveCiudad.Name = "txtClaveCiudad"
        Me.txtClaveCiudad.Size = New System.Drawing.Size(32, 20)
        Me.txtClaveCiudad.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtClaveCiudad, "Clave de la ciudad")
        '
        'cmnuConsultarCiudades
        '
        Me.cmnuConsultarCiudades.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Consultar ciudades"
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
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.ConsultaToolStripButton, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(395, 44)
        Me.ToolStrip1.TabIndex = 151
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
        'ConsultaToolStripButton
        '
        Me.ConsultaToolStripButton.Image = CType(resources.GetObject("ConsultaToolStripButton.Image"), System.Drawing.Image)
        Me.ConsultaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConsultaToolStripButton.Name = "ConsultaToolStripButton"
        Me.ConsultaToolStripButton.Size = New System.Drawing.Size(60, 41)
        Me.ConsultaToolStripButton.Text = "&Ciudades"
        Me.ConsultaToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ConsultaToolStripButton.ToolTipText = "Consultar ciudades"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 353)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 152
        Me.PicLogo.TabStop = False
        '
        'frmCxc_AltaCiudades
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(395, 393)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cstrNomPais)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_AltaCiudades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Alta de ciudades"
        Me.cstrNomPais.ResumeLayout(False)
        Me.cstrNomPais.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
