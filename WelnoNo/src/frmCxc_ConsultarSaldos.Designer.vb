Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ConsultarSaldos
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
    Friend WithEvents CalcularToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents fraFec As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents fraFil As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents lblNomCli As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents lblNomGpo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents chkSal As System.Windows.Forms.CheckBox
    Friend WithEvents cmnuConCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCli As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuConGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConGpo As System.Windows.Forms.MenuItem
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Cli As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nom As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ini As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Car As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Abo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Sal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Porc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents fraTot As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblIni As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblPorcTot As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSalTot As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CalcularToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.fraFec = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.fraFil = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCli = New System.Windows.Forms.TextBox()
        Me.lblNomCli = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtGpo = New System.Windows.Forms.TextBox()
        Me.lblNomGpo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.chkSal = New System.Windows.Forms.CheckBox()
        Me.cmnuConCli = New System.Windows.Forms.ContextMenu()
        Me.mniConCli = New System.Windows.Forms.MenuItem()
        Me.cmnuConGpo = New System.Windows.Forms.ContextMenu()
        Me.mniConGpo = New System.Windows.Forms.MenuItem()
        Me.grdCli = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Cli = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Nom = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Ini = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Car = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Abo = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Sal = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.Porc = New WelnoNo.DataGridTextBoxColumnNoActiveCell()
        Me.fraTot = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCli = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblIni = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCar = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblAbo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblSal = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblPorcTot = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSalTot = New System.Windows.Forms.Label()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.fraFec.SuspendLayout()
        Me.fraFil.SuspendLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTot.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton, Me.CalcularToolStripButton1, Me.ImprimirToolStripButton})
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
        Me.NuevoToolStripButton.ToolTipText = "Limpiar filtros"
        '
        'CalcularToolStripButton1
        '
        Me.CalcularToolStripButton1.Name = "CalcularToolStripButton1"
        Me.CalcularToolStripButton1.Text = "&Calcular"
        Me.CalcularToolStripButton1.ToolTipText = "Calcular saldos del rango de fechas"
        '
        'ImprimirToolStripButton
        '
        Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
        Me.ImprimirToolStripButton.Text = "&Imprimir"
        Me.ImprimirToolStripButton.ToolTipText = "Imprimir saldo de clientes"
        '
        'fraFec
        '
        Me.fraFec.Controls.Add(Me.Label1)
        Me.fraFec.Controls.Add(Me.dtpFechaIni)
        Me.fraFec.Controls.Add(Me.Label2)
        Me.fraFec.Controls.Add(Me.dtpFechaFin)
        Me.fraFec.Location = New System.Drawing.Point(8, 32)
        Me.fraFec.Name = "fraFec"
        Me.fraFec.Size = New System.Drawing.Size(232, 80)
        Me.fraFec.TabIndex = 1
        Me.fraFec.TabStop = False
        Me.fraFec.Text = "Rango de fechas"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.Text = "Del"
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIni.Location = New System.Drawing.Point(56, 20)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(100, 20)
        Me.dtpFechaIni.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "al"
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaFin.Location = New System.Drawing.Point(56, 48)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(100, 20)
        Me.dtpFechaFin.TabIndex = 1
        '
        'fraFil
        '
        Me.fraFil.Controls.Add(Me.Label3)
        Me.fraFil.Controls.Add(Me.txtCli)
        Me.fraFil.Controls.Add(Me.lblNomCli)
        Me.fraFil.Controls.Add(Me.Label4)
        Me.fraFil.Controls.Add(Me.txtGpo)
        Me.fraFil.Controls.Add(Me.lblNomGpo)
        Me.fraFil.Controls.Add(Me.Label5)
        Me.fraFil.Controls.Add(Me.txtNombre)
        Me.fraFil.Controls.Add(Me.chkSal)
        Me.fraFil.Location = New System.Drawing.Point(248, 32)
        Me.fraFil.Name = "fraFil"
        Me.fraFil.Size = New System.Drawing.Size(464, 80)
        Me.fraFil.TabIndex = 2
        Me.fraFil.TabStop = False
        Me.fraFil.Text = "Filtros"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.Text = "Cliente"
        '
        'txtCli
        '
        Me.txtCli.ContextMenu = Me.cmnuConCli
        Me.txtCli.Location = New System.Drawing.Point(60, 18)
        Me.txtCli.MaxLength = 5
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(48, 20)
        Me.txtCli.TabIndex = 0
        '
        'lblNomCli
        '
        Me.lblNomCli.Location = New System.Drawing.Point(112, 20)
        Me.lblNomCli.Name = "lblNomCli"
        Me.lblNomCli.Size = New System.Drawing.Size(200, 16)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.Text = "Grupo"
        '
        'txtGpo
        '
        Me.txtGpo.ContextMenu = Me.cmnuConGpo
        Me.txtGpo.Location = New System.Drawing.Point(60, 46)
        Me.txtGpo.MaxLength = 3
        Me.txtGpo.Name = "txtGpo"
        Me.txtGpo.Size = New System.Drawing.Size(48, 20)
        Me.txtGpo.TabIndex = 1
        '
        'lblNomGpo
        '
        Me.lblNomGpo.Location = New System.Drawing.Point(112, 48)
        Me.lblNomGpo.Name = "lblNomGpo"
        Me.lblNomGpo.Size = New System.Drawing.Size(120, 16)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(240, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.Text = "Nombre"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(292, 46)
        Me.txtNombre.MaxLength = 150
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(164, 20)
        Me.txtNombre.TabIndex = 2
        '
        'chkSal
        '
        Me.chkSal.Checked = True
        Me.chkSal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSal.Location = New System.Drawing.Point(320, 16)
        Me.chkSal.Name = "chkSal"
        Me.chkSal.Size = New System.Drawing.Size(136, 20)
        Me.chkSal.TabIndex = 3
        Me.chkSal.Text = "Sólo clientes con saldo"
        '
        'cmnuConCli
        '
        Me.cmnuConCli.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCli})
        '
        'mniConCli
        '
        Me.mniConCli.Index = 0
        Me.mniConCli.Text = "Consultar clientes"
        '
        'cmnuConGpo
        '
        Me.cmnuConGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConGpo})
        '
        'mniConGpo
        '
        Me.mniConGpo.Index = 0
        Me.mniConGpo.Text = "Consultar grupos"
        '
        'grdCli
        '
        Me.grdCli.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdCli.CaptionVisible = False
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(8, 120)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(704, 280)
        Me.grdCli.TabIndex = 3
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cli, Me.Nom, Me.Ini, Me.Car, Me.Abo, Me.Sal, Me.Porc})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabCli"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Cli
        '
        Me.Cli.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cli.Format = ""
        Me.Cli.FormatInfo = Nothing
        Me.Cli.HeaderText = "Cliente"
        Me.Cli.MappingName = "aCli"
        Me.Cli.NullText = ""
        Me.Cli.ReadOnly = True
        Me.Cli.Width = 45
        '
        'Nom
        '
        Me.Nom.Format = ""
        Me.Nom.FormatInfo = Nothing
        Me.Nom.HeaderText = "Nombre"
        Me.Nom.MappingName = "aNom"
        Me.Nom.NullText = ""
        Me.Nom.ReadOnly = True
        Me.Nom.Width = 220
        '
        'Ini
        '
        Me.Ini.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ini.Format = "#,##0.00"
        Me.Ini.FormatInfo = Nothing
        Me.Ini.HeaderText = "Saldo inicial"
        Me.Ini.MappingName = "aIni"
        Me.Ini.NullText = ""
        Me.Ini.ReadOnly = True
        Me.Ini.Width = 85
        '
        'Car
        '
        Me.Car.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Car.Format = "#,##0.00"
        Me.Car.FormatInfo = Nothing
        Me.Car.HeaderText = "Cargos"
        Me.Car.MappingName = "aCar"
        Me.Car.NullText = ""
        Me.Car.ReadOnly = True
        Me.Car.Width = 85
        '
        'Abo
        '
        Me.Abo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Abo.Format = "#,##0.00"
        Me.Abo.FormatInfo = Nothing
        Me.Abo.HeaderText = "Abonos"
        Me.Abo.MappingName = "aAbo"
        Me.Abo.NullText = ""
        Me.Abo.ReadOnly = True
        Me.Abo.Width = 85
        '
        'Sal
        '
        Me.Sal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sal.Format = "#,##0.00"
        Me.Sal.FormatInfo = Nothing
        Me.Sal.HeaderText = "Saldo"
        Me.Sal.MappingName = "aSal"
        Me.Sal.NullText = ""
        Me.Sal.ReadOnly = True
        Me.Sal.Width = 85
        '
        'Porc
        '
        Me.Porc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Porc.Format = "##0.00"
        Me.Porc.FormatInfo = Nothing
        Me.Porc.HeaderText = "%"
        Me.Porc.MappingName = "aPor"
        Me.Porc.NullText = ""
        Me.Porc.ReadOnly = True
        Me.Porc.Width = 50
        '
        'fraTot
        '
        Me.fraTot.Controls.Add(Me.Label6)
        Me.fraTot.Controls.Add(Me.lblCli)
        Me.fraTot.Controls.Add(Me.Label7)
        Me.fraTot.Controls.Add(Me.lblIni)
        Me.fraTot.Controls.Add(Me.Label8)
        Me.fraTot.Controls.Add(Me.lblCar)
        Me.fraTot.Controls.Add(Me.Label9)
        Me.fraTot.Controls.Add(Me.lblAbo)
        Me.fraTot.Controls.Add(Me.Label10)
        Me.fraTot.Controls.Add(Me.lblSal)
        Me.fraTot.Controls.Add(Me.Label11)
        Me.fraTot.Controls.Add(Me.lblPorcTot)
        Me.fraTot.Controls.Add(Me.Label12)
        Me.fraTot.Controls.Add(Me.lblSalTot)
        Me.fraTot.Location = New System.Drawing.Point(8, 404)
        Me.fraTot.Name = "fraTot"
        Me.fraTot.Size = New System.Drawing.Size(704, 64)
        Me.fraTot.TabIndex = 4
        Me.fraTot.TabStop = False
        Me.fraTot.Text = "Totales"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.Text = "Clientes"
        '
        'lblCli
        '
        Me.lblCli.Location = New System.Drawing.Point(8, 38)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(56, 16)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(72, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 16)
        Me.Label7.Text = "Saldo inicial"
        '
        'lblIni
        '
        Me.lblIni.Location = New System.Drawing.Point(72, 38)
        Me.lblIni.Name = "lblIni"
        Me.lblIni.Size = New System.Drawing.Size(90, 16)
        Me.lblIni.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(170, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 16)
        Me.Label8.Text = "Cargos"
        '
        'lblCar
        '
        Me.lblCar.Location = New System.Drawing.Point(170, 38)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(90, 16)
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(268, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 16)
        Me.Label9.Text = "Abonos"
        '
        'lblAbo
        '
        Me.lblAbo.Location = New System.Drawing.Point(268, 38)
        Me.lblAbo.Name = "lblAbo"
        Me.lblAbo.Size = New System.Drawing.Size(90, 16)
        Me.lblAbo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(366, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 16)
        Me.Label10.Text = "Saldo"
        '
        'lblSal
        '
        Me.lblSal.Location = New System.Drawing.Point(366, 38)
        Me.lblSal.Name = "lblSal"
        Me.lblSal.Size = New System.Drawing.Size(90, 16)
        Me.lblSal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(464, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.Text = "% del total"
        '
        'lblPorcTot
        '
        Me.lblPorcTot.Location = New System.Drawing.Point(464, 38)
        Me.lblPorcTot.Name = "lblPorcTot"
        Me.lblPorcTot.Size = New System.Drawing.Size(80, 16)
        Me.lblPorcTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(560, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.Text = "Saldo total"
        '
        'lblSalTot
        '
        Me.lblSalTot.Location = New System.Drawing.Point(560, 38)
        Me.lblSalTot.Name = "lblSalTot"
        Me.lblSalTot.Size = New System.Drawing.Size(100, 16)
        Me.lblSalTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmCxc_ConsultarSaldos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(720, 476)
        Me.Controls.Add(Me.fraTot)
        Me.Controls.Add(Me.grdCli)
        Me.Controls.Add(Me.fraFil)
        Me.Controls.Add(Me.fraFec)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ConsultarSaldos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Saldo de Clientes"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.fraFec.ResumeLayout(False)
        Me.fraFil.ResumeLayout(False)
        Me.fraFil.PerformLayout()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTot.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
