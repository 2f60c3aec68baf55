Namespace WelnoNo
Partial Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCveSat As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtCveSat As System.Windows.Forms.TextBox
    Friend WithEvents txtCtaBan As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmsConBanSat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsBancosSat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkEnvEma As System.Windows.Forms.CheckBox
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmsConAge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarAgentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbUsoCfdi As System.Windows.Forms.ComboBox
    Friend WithEvents lblUsoCfdi As System.Windows.Forms.Label
    Friend WithEvents chkZonFro As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmbRegFis As System.Windows.Forms.ComboBox
    Friend WithEvents AltaDeAgentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFrecuencia As System.Windows.Forms.Label
    Friend WithEvents cmbFrecuencia As System.Windows.Forms.ComboBox
    Friend WithEvents chkFacSem As System.Windows.Forms.CheckBox
    Friend WithEvents ctxtClaveIva As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblIva As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxbDiasF As System.Windows.Forms.TextBox
    Friend WithEvents LblDiasF As System.Windows.Forms.Label
    Friend WithEvents LblDayofWeek As System.Windows.Forms.Label
    Friend WithEvents CmbDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLin4 As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtLin3 As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtLin2 As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtLin1 As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtNip As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents chkHabCre As System.Windows.Forms.CheckBox
    Friend WithEvents cmnuIva As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarIvasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaIvasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents fraSel As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConsultaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtaCntToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeleccionToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PortalSatToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AyudaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImportarToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents panCnt As System.Windows.Forms.Panel
    Friend WithEvents lblBDCnt As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtMun As ControlTextBoxString.clase_TextBoxString
End Class
End Namespace
