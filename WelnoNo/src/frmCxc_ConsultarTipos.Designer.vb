Namespace WelnoNo
Partial Class frmCxc_ConsultarTipos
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
    Friend WithEvents grdTip As System.Windows.Forms.DataGrid
    Friend WithEvents ClaveT As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tipo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Naturaleza As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombGpo As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmbNat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCxc_ConsultarTipos))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdTip = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.ClaveT = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Tipo = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Naturaleza = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Grupo = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.NombGpo = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbNat = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdTip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdTip)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 549)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        '
        'grdTip
        '
        Me.grdTip.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdTip.CaptionForeColor = System.Drawing.Color.White
        Me.grdTip.CaptionVisible = False
        Me.grdTip.DataMember = ""
        Me.grdTip.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdTip.Location = New System.Drawing.Point(6, 12)
        Me.grdTip.Name = "grdTip"
        Me.grdTip.ReadOnly = True
        Me.grdTip.Size = New System.Drawing.Size(536, 526)
        Me.grdTip.TabIndex = 0
        Me.grdTip.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.DataGrid = Me.grdTip
        Me.DataGridTableStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.ClaveT, Me.Tipo, Me.Naturaleza, Me.Grupo, Me.NombGpo})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabTip"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'ClaveT
        '
        Me.ClaveT.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ClaveT.Format = ""
        Me.ClaveT.FormatInfo = Nothing
        Me.ClaveT.HeaderText = "Tipo"
        Me.ClaveT.MappingName = "aTip"
        Me.ClaveT.NullText = ""
        Me.ClaveT.ReadOnly = True
        Me.ClaveT.Width = 40
        '
        'Tipo
        '
        Me.Tipo.Format = ""
        Me.Tipo.FormatInfo = Nothing
        Me.Tipo.HeaderText = "         Descripción"
        Me.Tipo.MappingName = "aDes"
        Me.Tipo.NullText = ""
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 185
        '
        'Naturaleza
        '
        Me.Naturaleza.Format = ""
        Me.Naturaleza.FormatInfo = Nothing
        Me.Naturaleza.HeaderText = "Naturaleza"
        Me.Naturaleza.MappingName = "aDna"
        Me.Naturaleza.NullText = ""
        Me.Naturaleza.ReadOnly = True
        Me.Naturaleza.Width = 65
        '
        'Grupo
        '
        Me.Grupo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Grupo.Format = ""
        Me.Grupo.FormatInfo = Nothing
        Me.Grupo.HeaderText = "Grupo"
        Me.Grupo.MappingName = "aGpo"
        Me.Grupo.NullText = ""
        Me.Grupo.ReadOnly = True
        Me.Grupo.Width = 40
        '
        'NombGpo
        '
        Me.NombGpo.Format = ""
        Me.NombGpo.FormatInfo = Nothing
        Me.NombGpo.HeaderText = " Nombre del grupo"
        Me.NombGpo.MappingName = "aDgp"
        Me.NombGpo.NullText = ""
        Me.NombGpo.ReadOnly = True
        Me.NombGpo.Width = 190
        '
        'cmbNat
        '
        Me.cmbNat.Items.AddRange(New Object() {"Cargo", "Abono", "Todos"})
        Me.cmbNat.Location = New System.Drawing.Point(8, 24)
        Me.cmbNat.Name = "cmbNat"
        Me.cmbNat.Size = New System.Drawing.Size(64, 21)
        Me.cmbNat.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.cmbNat, "Naturaleza del tipo de cargo o abono")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Naturaleza"
        Me.ToolTip1.SetToolTip(Me.Label6, "Naturaleza")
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbNat)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(480, 608)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(80, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ImprimirToolStripButton, Me.InsertarToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(566, 44)
        Me.ToolStrip1.TabIndex = 220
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
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(14, 634)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 224
        Me.PicLogo.TabStop = False
        '
        'frmCxc_ConsultarTipos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(566, 668)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarTipos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar tipos"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdTip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

  End Sub

End Class
End Namespace
