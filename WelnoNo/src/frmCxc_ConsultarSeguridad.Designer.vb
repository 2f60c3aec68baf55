Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultarSeguridad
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

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UsuariosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbUsr As System.Windows.Forms.ComboBox
    Friend WithEvents grdSeg As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Usr As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tip As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Act As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblReg As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.UsuariosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.fraFec = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbUsr = New System.Windows.Forms.ComboBox()
        Me.grdSeg = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Fec = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Usr = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Nom = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Tip = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Act = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblReg = New System.Windows.Forms.Label()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.fraFec.SuspendLayout()
        CType(Me.grdSeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.UsuariosToolStripButton, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(720, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton
        '
        Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
        Me.NuevoToolStripButton.Text = "&Nuevo"
        Me.NuevoToolStripButton.ToolTipText = "Registros de hoy, todos los usuarios"
        '
        'ImprimirToolStripButton
        '
        Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
        Me.ImprimirToolStripButton.Text = "&Imprimir"
        Me.ImprimirToolStripButton.ToolTipText = "Imprimir registros de seguridad"
        '
        'UsuariosToolStripButton
        '
        Me.UsuariosToolStripButton.Name = "UsuariosToolStripButton"
        Me.UsuariosToolStripButton.Text = "Imprimir &usuarios"
        Me.UsuariosToolStripButton.ToolTipText = "Imprimir usuarios de los registros mostrados"
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.Label2)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Controls.Add(Me.Label3)
        Me.fraFec.Controls.Add(Me.cmbUsr)
        Me.fraFec.Location = New System.Drawing.Point(8, 32)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(704, 52)
        Me.fraFec.TabIndex = 1
        Me.fraFec.TabStop = False
        Me.fraFec.Text = "Filtros"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 16)
        Me.Label1.Text = "Del"
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(40, 20)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(100, 20)
        Me.dtpFechaIni.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(148, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 16)
        Me.Label2.Text = "al"
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(172, 20)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(100, 20)
        Me.dtpFechaFin.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(292, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.Text = "Usuario"
        '
        'cmbUsr
        '
        Me.cmbUsr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsr.Location = New System.Drawing.Point(348, 20)
        Me.cmbUsr.Name = "cmbUsr"
        Me.cmbUsr.Size = New System.Drawing.Size(340, 21)
        Me.cmbUsr.TabIndex = 2
        '
        'grdSeg
        '
        Me.grdSeg.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdSeg.CaptionVisible = False
        Me.grdSeg.DataMember = ""
        Me.grdSeg.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSeg.Location = New System.Drawing.Point(8, 92)
        Me.grdSeg.Name = "grdSeg"
        Me.grdSeg.ReadOnly = True
        Me.grdSeg.Size = New System.Drawing.Size(704, 320)
        Me.grdSeg.TabIndex = 2
        Me.grdSeg.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdSeg
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Fec, Me.Usr, Me.Nom, Me.Tip, Me.Act})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabSeg"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Fec
        '
        Me.Fec.Format = "dd/MM/yyyy HH:mm:ss"
        Me.Fec.FormatInfo = Nothing
        Me.Fec.HeaderText = "Fecha"
        Me.Fec.MappingName = "aFec"
        Me.Fec.NullText = ""
        Me.Fec.ReadOnly = True
        Me.Fec.Width = 120
        '
        'Usr
        '
        Me.Usr.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Usr.Format = ""
        Me.Usr.FormatInfo = Nothing
        Me.Usr.HeaderText = "Usuario"
        Me.Usr.MappingName = "aUsr"
        Me.Usr.NullText = ""
        Me.Usr.ReadOnly = True
        Me.Usr.Width = 50
        '
        'Nom
        '
        Me.Nom.Format = ""
        Me.Nom.FormatInfo = Nothing
        Me.Nom.HeaderText = "Nombre"
        Me.Nom.MappingName = "aNom"
        Me.Nom.NullText = ""
        Me.Nom.ReadOnly = True
        Me.Nom.Width = 140
        '
        'Tip
        '
        Me.Tip.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tip.Format = ""
        Me.Tip.FormatInfo = Nothing
        Me.Tip.HeaderText = "Tipo"
        Me.Tip.MappingName = "aTip"
        Me.Tip.NullText = ""
        Me.Tip.ReadOnly = True
        Me.Tip.Width = 35
        '
        'Act
        '
        Me.Act.Format = ""
        Me.Act.FormatInfo = Nothing
        Me.Act.HeaderText = "Actividad"
        Me.Act.MappingName = "aAct"
        Me.Act.NullText = ""
        Me.Act.ReadOnly = True
        Me.Act.Width = 340
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 420)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.Text = "Registros"
        '
        'lblReg
        '
        Me.lblReg.Location = New System.Drawing.Point(76, 420)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(80, 16)
        '
        'frmCxc_ConsultarSeguridad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(720, 444)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grdSeg)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarSeguridad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Consultar Seguridad"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        CType(Me.grdSeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
