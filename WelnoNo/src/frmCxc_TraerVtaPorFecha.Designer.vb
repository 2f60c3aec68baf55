Namespace WelnoNo
Partial Class frmCxc_TraerVtaPorFecha
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer


    Friend WithEvents lblAvance As System.Windows.Forms.Label
    Friend WithEvents lblFecMsg As System.Windows.Forms.Label
    Friend WithEvents lblAcuDia As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLoc As System.Windows.Forms.CheckBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IniciarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_TraerVtaPorFecha))
        Me.lblAvance = New System.Windows.Forms.Label
        Me.lblFecMsg = New System.Windows.Forms.Label
        Me.lblAcuDia = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkLoc = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpFecha1 = New System.Windows.Forms.DateTimePicker
        Me.dtpFecha2 = New System.Windows.Forms.DateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.lblNombre = New System.Windows.Forms.Label
        Me.lblLoc = New System.Windows.Forms.Label
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.IniciarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAvance
        '
        Me.lblAvance.ForeColor = System.Drawing.Color.Blue
        Me.lblAvance.Location = New System.Drawing.Point(336, 215)
        Me.lblAvance.Name = "lblAvance"
        Me.lblAvance.Size = New System.Drawing.Size(48, 16)
        Me.lblAvance.TabIndex = 138
        Me.lblAvance.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblAvance.Visible = False
        '
        'lblFecMsg
        '
        Me.lblFecMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblFecMsg.Location = New System.Drawing.Point(264, 215)
        Me.lblFecMsg.Name = "lblFecMsg"
        Me.lblFecMsg.Size = New System.Drawing.Size(84, 16)
        Me.lblFecMsg.TabIndex = 137
        Me.lblFecMsg.Text = "28/03/2022"
        Me.lblFecMsg.Visible = False
        '
        'lblAcuDia
        '
        Me.lblAcuDia.ForeColor = System.Drawing.Color.Blue
        Me.lblAcuDia.Location = New System.Drawing.Point(168, 215)
        Me.lblAcuDia.Name = "lblAcuDia"
        Me.lblAcuDia.Size = New System.Drawing.Size(96, 16)
        Me.lblAcuDia.TabIndex = 136
        Me.lblAcuDia.Text = "Transfiriendo dia"
        Me.lblAcuDia.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 96)
        Me.GroupBox1.TabIndex = 133
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkLoc)
        Me.GroupBox4.Location = New System.Drawing.Point(328, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(32, 64)
        Me.GroupBox4.TabIndex = 144
        Me.GroupBox4.TabStop = False
        '
        'chkLoc
        '
        Me.chkLoc.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkLoc.Location = New System.Drawing.Point(9, 16)
        Me.chkLoc.Name = "chkLoc"
        Me.chkLoc.Size = New System.Drawing.Size(16, 32)
        Me.chkLoc.TabIndex = 0
        Me.chkLoc.Text = "L"
        Me.ToolTip1.SetToolTip(Me.chkLoc, "Instalar venta localmente (Loc 0)")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.dtpFecha1)
        Me.GroupBox2.Controls.Add(Me.dtpFecha2)
        Me.GroupBox2.Location = New System.Drawing.Point(96, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 64)
        Me.GroupBox2.TabIndex = 124
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(96, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "A fecha"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "De fecha"
        '
        'dtpFecha1
        '
        Me.dtpFecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha1.Location = New System.Drawing.Point(8, 32)
        Me.dtpFecha1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpFecha1.Name = "dtpFecha1"
        Me.dtpFecha1.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecha1.TabIndex = 121
        Me.dtpFecha1.Value = New Date(2006, 7, 7, 0, 0, 0, 0)
        '
        'dtpFecha2
        '
        Me.dtpFecha2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha2.Location = New System.Drawing.Point(96, 32)
        Me.dtpFecha2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpFecha2.Name = "dtpFecha2"
        Me.dtpFecha2.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecha2.TabIndex = 123
        Me.dtpFecha2.Value = New Date(2006, 7, 7, 0, 0, 0, 0)
        '
        'PBar1
        '
        Me.PBar1.Location = New System.Drawing.Point(8, 199)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(376, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 134
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'lblNombre
        '
        Me.lblNombre.ForeColor = System.Drawing.Color.Blue
        Me.lblNombre.Location = New System.Drawing.Point(128, 16)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(232, 16)
        Me.lblNombre.TabIndex = 139
        Me.lblNombre.Text = "LOC"
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNombre, "Nombre de la localización")
        '
        'lblLoc
        '
        Me.lblLoc.AccessibleDescription = "1"
        Me.lblLoc.ForeColor = System.Drawing.Color.Blue
        Me.lblLoc.Location = New System.Drawing.Point(96, 16)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(32, 16)
        Me.lblLoc.TabIndex = 140
        Me.lblLoc.Text = "001"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Localización")
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "Localización"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.lblLoc)
        Me.GroupBox3.Controls.Add(Me.lblNombre)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 40)
        Me.GroupBox3.TabIndex = 142
        Me.GroupBox3.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 250)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 228
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.IniciarToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(392, 44)
        Me.ToolStrip1.TabIndex = 243
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
        '
        'IniciarToolStripButton
        '
        Me.IniciarToolStripButton.Image = CType(resources.GetObject("IniciarToolStripButton.Image"), System.Drawing.Image)
        Me.IniciarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IniciarToolStripButton.Name = "IniciarToolStripButton"
        Me.IniciarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.IniciarToolStripButton.Text = "&Iniciar"
        Me.IniciarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.IniciarToolStripButton.ToolTipText = "Iniciar proceso "
        '
        'frmCxc_TraerVtaPorFecha
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 279)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblAvance)
        Me.Controls.Add(Me.lblFecMsg)
        Me.Controls.Add(Me.lblAcuDia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Location = New System.Drawing.Point(400, 400)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_TraerVtaPorFecha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Sistema de Cuentas por Cobrar - Traer ventas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
