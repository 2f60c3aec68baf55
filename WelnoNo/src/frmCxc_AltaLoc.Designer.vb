Namespace WelnoNo
Partial Public Class frmCxc_AltaLoc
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtClave As System.Windows.Forms.TextBox
    Friend WithEvents cStrUrl As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents cstrLoc As ControlTextBoxStringNup.clase_TextBoxStringNup
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConLoc As System.Windows.Forms.MenuItem
    Friend WithEvents cstrLoc1 As ControlTextBoxStringNup.clase_TextBoxStringNup
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConsultaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_AltaLoc))
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cstrLoc1 = New ControlTextBoxStringNup.clase_TextBoxStringNup()
        Me.cStrUrl = New ControlTextBoxString.clase_TextBoxString()
        Me.txtClave = New System.Windows.Forms.TextBox()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuConLoc = New System.Windows.Forms.MenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BorrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConsultaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cstrLoc1)
        Me.GroupBox1.Controls.Add(Me.cStrUrl)
        Me.GroupBox1.Controls.Add(Me.txtClave)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(326, 217)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cstrLoc1
        '
        Me.cstrLoc1.Location = New System.Drawing.Point(27, 104)
        Me.cstrLoc1.MaxLength = 80
        Me.cstrLoc1.Name = "cstrLoc1"
        Me.cstrLoc1.Size = New System.Drawing.Size(272, 20)
        Me.cstrLoc1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cstrLoc1, "Nombre de la localización")
        '
        'cStrUrl
        '
        Me.cStrUrl.Location = New System.Drawing.Point(27, 155)
        Me.cStrUrl.MaxLength = 80
        Me.cStrUrl.Name = "cStrUrl"
        Me.cStrUrl.Size = New System.Drawing.Size(272, 20)
        Me.cStrUrl.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cStrUrl, "Dirección URL ")
        '
        'txtClave
        '
        Me.txtClave.AllowDrop = True
        Me.txtClave.ContextMenu = Me.ContextMenu1
        Me.txtClave.Location = New System.Drawing.Point(27, 47)
        Me.txtClave.MaxLength = 3
        Me.txtClave.Name = "txtClave"
        Me.txtClave.Size = New System.Drawing.Size(24, 20)
        Me.txtClave.TabIndex = 0
        Me.txtClave.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConLoc})
        '
        'mnuConLoc
        '
        Me.mnuConLoc.Index = 0
        Me.mnuConLoc.Text = "Consultar localizaciones"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(34, 178)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "http://xxxxxxxxxxxxxxxxxx.no-ip.org:nnnnn"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "URL"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Localización"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Clave"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(15, 280)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 158
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.GuardarToolStripButton, Me.BorrarToolStripButton, Me.ToolStripSeparator2, Me.ConsultaToolStripButton, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(355, 44)
        Me.ToolStrip1.TabIndex = 159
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
        Me.ConsultaToolStripButton.Size = New System.Drawing.Size(53, 41)
        Me.ConsultaToolStripButton.Text = "&Localiza"
        Me.ConsultaToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ConsultaToolStripButton.ToolTipText = "Consultar localizaciones"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'frmCxc_AltaLoc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(355, 313)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_AltaLoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Alta de localizaciones"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
