Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultarBcoSat
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdGpo As System.Windows.Forms.DataGrid
    Friend WithEvents Cve As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DescD As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ClaveD As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ClaveN As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomN As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DesN As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblReg As System.Windows.Forms.Label
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarBcoSat))
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblReg = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdGpo = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.ClaveN = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.NomN = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.DesN = New WelnoNo.DataGridTextBoxColumnNoActiveCell
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Descripción ")
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReg.Location = New System.Drawing.Point(16, 603)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(40, 16)
        Me.lblReg.TabIndex = 102
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de puestos")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Location = New System.Drawing.Point(374, 608)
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
        Me.Label2.Text = "Búsqueda por descripción"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdGpo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(622, 552)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'grdGpo
        '
        Me.grdGpo.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdGpo.CaptionForeColor = System.Drawing.Color.White
        Me.grdGpo.CaptionVisible = False
        Me.grdGpo.DataMember = ""
        Me.grdGpo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdGpo.Location = New System.Drawing.Point(8, 8)
        Me.grdGpo.Name = "grdGpo"
        Me.grdGpo.ReadOnly = True
        Me.grdGpo.Size = New System.Drawing.Size(606, 535)
        Me.grdGpo.TabIndex = 57
        Me.grdGpo.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdGpo
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.ClaveN, Me.NomN, Me.DesN})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "grdGpo"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'ClaveN
        '
        Me.ClaveN.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ClaveN.Format = ""
        Me.ClaveN.FormatInfo = Nothing
        Me.ClaveN.HeaderText = "Clave"
        Me.ClaveN.MappingName = "aCve"
        Me.ClaveN.NullText = ""
        Me.ClaveN.ReadOnly = True
        Me.ClaveN.Width = 40
        '
        'NomN
        '
        Me.NomN.Format = ""
        Me.NomN.FormatInfo = Nothing
        Me.NomN.HeaderText = "  Nombre del banco"
        Me.NomN.MappingName = "aNom"
        Me.NomN.NullText = ""
        Me.NomN.ReadOnly = True
        Me.NomN.Width = 190
        '
        'DesN
        '
        Me.DesN.Format = ""
        Me.DesN.FormatInfo = Nothing
        Me.DesN.HeaderText = "Descripción"
        Me.DesN.MappingName = "aDes"
        Me.DesN.NullText = ""
        Me.DesN.ReadOnly = True
        Me.DesN.Width = 359
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(639, 44)
        Me.ToolStrip1.TabIndex = 212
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
        Me.PicLogo.Location = New System.Drawing.Point(16, 634)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 213
        Me.PicLogo.TabStop = False
        '
        'frmCxc_ConsultarBcoSat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(639, 668)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarBcoSat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Catálogo de Bancos SAT"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdGpo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
