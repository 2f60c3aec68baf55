Namespace WelnoNo
Partial Class frmCxc_ManBorDocPag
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMensaje2 As System.Windows.Forms.Label
    Friend WithEvents lblFinProceso As System.Windows.Forms.Label
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDocs As System.Windows.Forms.Label
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IniciarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ManBorDocPag))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMensaje2 = New System.Windows.Forms.Label
        Me.lblFinProceso = New System.Windows.Forms.Label
        Me.pBar1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpFecha1 = New System.Windows.Forms.DateTimePicker
        Me.dtpFecha2 = New System.Windows.Forms.DateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblDocs = New System.Windows.Forms.Label
        Me.lblLoc = New System.Windows.Forms.Label
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Bw1 = New System.ComponentModel.BackgroundWorker
        Me.grdDoc = New System.Windows.Forms.DataGrid
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.IniciarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblMensaje2)
        Me.GroupBox1.Controls.Add(Me.lblFinProceso)
        Me.GroupBox1.Controls.Add(Me.pBar1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 66)
        Me.GroupBox1.TabIndex = 126
        Me.GroupBox1.TabStop = False
        '
        'lblMensaje2
        '
        Me.lblMensaje2.ForeColor = System.Drawing.Color.Blue
        Me.lblMensaje2.Location = New System.Drawing.Point(120, 48)
        Me.lblMensaje2.Name = "lblMensaje2"
        Me.lblMensaje2.Size = New System.Drawing.Size(48, 16)
        Me.lblMensaje2.TabIndex = 4
        '
        'lblFinProceso
        '
        Me.lblFinProceso.ForeColor = System.Drawing.Color.Blue
        Me.lblFinProceso.Location = New System.Drawing.Point(8, 48)
        Me.lblFinProceso.Name = "lblFinProceso"
        Me.lblFinProceso.Size = New System.Drawing.Size(112, 16)
        Me.lblFinProceso.TabIndex = 3
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(8, 16)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(408, 32)
        Me.pBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pBar1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.dtpFecha1)
        Me.GroupBox2.Controls.Add(Me.dtpFecha2)
        Me.GroupBox2.Location = New System.Drawing.Point(240, 143)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox2.TabIndex = 129
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(96, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "A fecha"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "De fecha"
        '
        'dtpFecha1
        '
        Me.dtpFecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha1.Location = New System.Drawing.Point(8, 24)
        Me.dtpFecha1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpFecha1.Name = "dtpFecha1"
        Me.dtpFecha1.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecha1.TabIndex = 121
        Me.ToolTip1.SetToolTip(Me.dtpFecha1, "Fecha inicial")
        Me.dtpFecha1.Value = New Date(2006, 7, 7, 0, 0, 0, 0)
        '
        'dtpFecha2
        '
        Me.dtpFecha2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha2.Location = New System.Drawing.Point(96, 24)
        Me.dtpFecha2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpFecha2.Name = "dtpFecha2"
        Me.dtpFecha2.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecha2.TabIndex = 123
        Me.ToolTip1.SetToolTip(Me.dtpFecha2, "Fecha Final")
        Me.dtpFecha2.Value = New Date(2006, 7, 7, 0, 0, 0, 0)
        '
        'lblDocs
        '
        Me.lblDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocs.Location = New System.Drawing.Point(8, 24)
        Me.lblDocs.Name = "lblDocs"
        Me.lblDocs.Size = New System.Drawing.Size(46, 20)
        Me.lblDocs.TabIndex = 113
        Me.lblDocs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDocs, "Numero de documentos")
        '
        'lblLoc
        '
        Me.lblLoc.Location = New System.Drawing.Point(8, 8)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(46, 16)
        Me.lblLoc.TabIndex = 112
        Me.lblLoc.Text = "Docs"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblLoc, "Numero de documentos")
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        '
        'grdDoc
        '
        Me.grdDoc.DataMember = ""
        Me.grdDoc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDoc.Location = New System.Drawing.Point(110, 159)
        Me.grdDoc.Name = "grdDoc"
        Me.grdDoc.Size = New System.Drawing.Size(21, 17)
        Me.grdDoc.TabIndex = 130
        Me.grdDoc.Visible = False
        '
        'grdCdx
        '
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(110, 174)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.Size = New System.Drawing.Size(21, 17)
        Me.grdCdx.TabIndex = 131
        Me.grdCdx.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblDocs)
        Me.GroupBox4.Controls.Add(Me.lblLoc)
        Me.GroupBox4.Location = New System.Drawing.Point(153, 143)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(63, 48)
        Me.GroupBox4.TabIndex = 132
        Me.GroupBox4.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 169)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 229
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.IniciarToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(440, 44)
        Me.ToolStrip1.TabIndex = 230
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
        Me.IniciarToolStripButton.ToolTipText = "Iniciar proceso de borrado"
        '
        'frmCxc_ManBorDocPag
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(440, 203)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.grdCdx)
        Me.Controls.Add(Me.grdDoc)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ManBorDocPag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Borrar Documentos Pagados"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
