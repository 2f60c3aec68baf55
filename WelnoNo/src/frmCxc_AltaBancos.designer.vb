Namespace WelnoNo
Partial Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form

    Friend WithEvents rad2 As System.Windows.Forms.RadioButton
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCc1x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc4x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc3x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc2x As System.Windows.Forms.TextBox
    Friend WithEvents fraCom2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraCom As System.Windows.Forms.GroupBox
    Friend WithEvents fraCta2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraCta As System.Windows.Forms.GroupBox
    Friend WithEvents fraMon As System.Windows.Forms.GroupBox
    Friend WithEvents txtDig As ControlTextBoxEntero.clase_TextBoxEntero
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents PicLogoBanco As System.Windows.Forms.PictureBox
    Friend WithEvents cmbBan As System.Windows.Forms.ComboBox
    Friend WithEvents cmnCtaContab As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuCtaComp As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCatCta As System.Windows.Forms.MenuItem
    Friend WithEvents mniConCatComp As System.Windows.Forms.MenuItem
    Friend WithEvents txtForChe As System.Windows.Forms.TextBox
    Friend WithEvents lblCveSat As System.Windows.Forms.Label
    Friend WithEvents txtCveSat As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmsConBanSat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsBancosSat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsConBancos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuConBancos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbNalExt As System.Windows.Forms.ComboBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BorrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtaCntToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConsultaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComDlsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LogoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents nudMaxMov As System.Windows.Forms.NumericUpDown

End Class
End Namespace
