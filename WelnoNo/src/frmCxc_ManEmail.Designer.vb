Namespace WelnoNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCxc_ManEmail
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

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkSsl As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSvr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDe As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPsw As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAsu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCopia As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.chkSsl = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSvr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDe = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPsw = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAsu = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCopia = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GuardarToolStripButton, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(436, 25)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'GuardarToolStripButton
        '
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Text = "&Guardar"
        Me.GuardarToolStripButton.ToolTipText = "Guardar servidor, emisor y mensaje"
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'chkSsl
        '
        Me.chkSsl.Location = New System.Drawing.Point(200, 64)
        Me.chkSsl.Name = "chkSsl"
        Me.chkSsl.Size = New System.Drawing.Size(200, 20)
        Me.chkSsl.TabIndex = 15
        Me.chkSsl.Text = "Conexión segura (SSL)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.Text = "Servidor Smtp"
        '
        'txtSvr
        '
        Me.txtSvr.Location = New System.Drawing.Point(120, 36)
        Me.txtSvr.MaxLength = 40
        Me.txtSvr.Name = "txtSvr"
        Me.txtSvr.Size = New System.Drawing.Size(300, 20)
        Me.txtSvr.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.Text = "Puerto"
        '
        'txtPto
        '
        Me.txtPto.Location = New System.Drawing.Point(120, 64)
        Me.txtPto.MaxLength = 5
        Me.txtPto.Name = "txtPto"
        Me.txtPto.Size = New System.Drawing.Size(60, 20)
        Me.txtPto.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.Text = "Cuenta del emisor"
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(120, 92)
        Me.txtDe.MaxLength = 80
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(300, 20)
        Me.txtDe.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 16)
        Me.Label4.Text = "Contraseña"
        '
        'txtPsw
        '
        Me.txtPsw.Location = New System.Drawing.Point(120, 120)
        Me.txtPsw.MaxLength = 20
        Me.txtPsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPsw.Name = "txtPsw"
        Me.txtPsw.Size = New System.Drawing.Size(300, 20)
        Me.txtPsw.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.Text = "Asunto"
        '
        'txtAsu
        '
        Me.txtAsu.Location = New System.Drawing.Point(120, 148)
        Me.txtAsu.MaxLength = 80
        Me.txtAsu.Name = "txtAsu"
        Me.txtAsu.Size = New System.Drawing.Size(300, 20)
        Me.txtAsu.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.Text = "Copia a"
        '
        'txtCopia
        '
        Me.txtCopia.Location = New System.Drawing.Point(120, 176)
        Me.txtCopia.MaxLength = 80
        Me.txtCopia.Name = "txtCopia"
        Me.txtCopia.Size = New System.Drawing.Size(300, 20)
        Me.txtCopia.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 16)
        Me.Label7.Text = "Mensaje"
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(120, 204)
        Me.txtMsg.Multiline = True
        Me.txtMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(300, 100)
        Me.txtMsg.TabIndex = 6
        '
        'frmCxc_ManEmail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(436, 320)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkSsl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSvr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDe)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPsw)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtAsu)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCopia)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCxc_ManEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Cuentas por Cobrar - Servidor Smtp, Emisor y Mensaje"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
