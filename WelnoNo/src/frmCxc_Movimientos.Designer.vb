Namespace WelnoNo
Partial Class frmCxc_Movimientos
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblLim As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblDis As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtTca As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBan As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblNombreBanco As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblCuentaBanco As System.Windows.Forms.Label
    Friend WithEvents lblSucursalBanco As System.Windows.Forms.Label
    Friend WithEvents lblCtaContab As System.Windows.Forms.Label
    Friend WithEvents lblSaldo As System.Windows.Forms.Label
    Friend WithEvents cmnConBan As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConBan As System.Windows.Forms.MenuItem
    Friend WithEvents mniAltBanl As System.Windows.Forms.MenuItem
    Friend WithEvents PicLogoBanco As System.Windows.Forms.PictureBox
    Friend WithEvents lblTipPol As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnuAlm As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConAlm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltAlm As System.Windows.Forms.MenuItem
    Friend WithEvents grdDoc As System.Windows.Forms.DataGrid
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents cmnuCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCli As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltCli As System.Windows.Forms.MenuItem
    Friend WithEvents lblLeyMon As System.Windows.Forms.Label
    Friend WithEvents lblSaldoMon As System.Windows.Forms.Label
    Friend WithEvents lblImporte As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegCrePos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents chkAnt As System.Windows.Forms.CheckBox
    Friend WithEvents txtIva As System.Windows.Forms.TextBox
    Friend WithEvents txtUuid As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmsConsFolFis As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarFolioFiscalUUIDCFDIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransferirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LimpiaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents panCnt As System.Windows.Forms.Panel
    Friend WithEvents lblBDCnt As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
End Class
End Namespace
