Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ManCieAnu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pbar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFinProceso As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaTodToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IniciarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imgToolBar As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ManCieAnu))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pbar1 = New System.Windows.Forms.ProgressBar
        Me.lblFinProceso = New System.Windows.Forms.Label
        Me.imgToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AyudaTodToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.IniciarToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbar1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 64)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        '
        'pbar1
        '
        Me.pbar1.Location = New System.Drawing.Point(16, 24)
        Me.pbar1.Name = "pbar1"
        Me.pbar1.Size = New System.Drawing.Size(320, 24)
        Me.pbar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbar1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.pbar1, "Avance")
        '
        'lblFinProceso
        '
        Me.lblFinProceso.ForeColor = System.Drawing.Color.Blue
        Me.lblFinProceso.Location = New System.Drawing.Point(248, 104)
        Me.lblFinProceso.Name = "lblFinProceso"
        Me.lblFinProceso.Size = New System.Drawing.Size(112, 16)
        Me.lblFinProceso.TabIndex = 61
        '
        'imgToolBar
        '
        Me.imgToolBar.ImageStream = CType(resources.GetObject("imgToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgToolBar.Images.SetKeyName(0, "")
        Me.imgToolBar.Images.SetKeyName(1, "")
        Me.imgToolBar.Images.SetKeyName(2, "")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(251, 149)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(61, 30)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(24, 157)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 233
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.AyudaTodToolStripButton, Me.IniciarToolStripButton, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(368, 44)
        Me.ToolStrip1.TabIndex = 234
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'AyudaTodToolStripButton
        '
        Me.AyudaTodToolStripButton.Image = CType(resources.GetObject("AyudaTodToolStripButton.Image"), System.Drawing.Image)
        Me.AyudaTodToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AyudaTodToolStripButton.Name = "AyudaTodToolStripButton"
        Me.AyudaTodToolStripButton.Size = New System.Drawing.Size(76, 41)
        Me.AyudaTodToolStripButton.Text = "&Información"
        Me.AyudaTodToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AyudaTodToolStripButton.ToolTipText = "Información de este proceso"
        '
        'IniciarToolStripButton
        '
        Me.IniciarToolStripButton.Image = CType(resources.GetObject("IniciarToolStripButton.Image"), System.Drawing.Image)
        Me.IniciarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IniciarToolStripButton.Name = "IniciarToolStripButton"
        Me.IniciarToolStripButton.Size = New System.Drawing.Size(43, 41)
        Me.IniciarToolStripButton.Text = "&Iniciar"
        Me.IniciarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.IniciarToolStripButton.ToolTipText = "Iniciar cierre anual"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'frmCxc_ManCieAnu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 191)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblFinProceso)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ManCieAnu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Cierre Anual"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
