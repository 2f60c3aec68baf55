Namespace WelnoNo
Partial Public Class frmCxc_ConsultaCiudades
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCiudades As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTextBoxColumn2 As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTextBoxColumn3 As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents Clave As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciudad As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Estado As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Clavex As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombreCiud As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Estadox As WelnoNo.DataGridTextBoxColumnNoActiveCell

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultaCiudades))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdCiudades = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Clavex = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.NombreCiud = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Estadox = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCiudades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCiudades)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 567)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        '
        'grdCiudades
        '
        Me.grdCiudades.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCiudades.CaptionForeColor = System.Drawing.Color.White
        Me.grdCiudades.CaptionVisible = False
        Me.grdCiudades.DataMember = ""
        Me.grdCiudades.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCiudades.Location = New System.Drawing.Point(8, 16)
        Me.grdCiudades.Name = "grdCiudades"
        Me.grdCiudades.ReadOnly = True
        Me.grdCiudades.Size = New System.Drawing.Size(392, 543)
        Me.grdCiudades.TabIndex = 0
        Me.grdCiudades.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdCiudades
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Clavex, Me.NombreCiud, Me.Estadox})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tblCiu"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Clavex
        '
        Me.Clavex.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Clavex.Format = ""
        Me.Clavex.FormatInfo = Nothing
        Me.Clavex.HeaderText = "Clave"
        Me.Clavex.MappingName = "aCve"
        Me.Clavex.NullText = ""
        Me.Clavex.ReadOnly = True
        Me.Clavex.Width = 40
        '
        'NombreCiud
        '
        Me.NombreCiud.Format = ""
        Me.NombreCiud.FormatInfo = Nothing
        Me.NombreCiud.HeaderText = "Ciudad"
        Me.NombreCiud.MappingName = "aCiu"
        Me.NombreCiud.NullText = ""
        Me.NombreCiud.ReadOnly = True
        Me.NombreCiud.Width = 190
        '
        'Estadox
        '
        Me.Estadox.Format = ""
        Me.Estadox.FormatInfo = Nothing
        Me.Estadox.HeaderText = "Estado"
        Me.Estadox.MappingName = "aEdo"
        Me.Estadox.NullText = ""
        Me.Estadox.ReadOnly = True
        Me.Estadox.Width = 150
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.SelectionFormula = ""
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(150, 150)
        Me.CrystalReportViewer1.TabIndex = 0
        Me.CrystalReportViewer1.ViewTimeSelectionFormula = ""
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 634)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 201
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(424, 44)
        Me.ToolStrip1.TabIndex = 202
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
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
        'frmCxc_ConsultaCiudades
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 668)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultaCiudades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar ciudades"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCiudades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
