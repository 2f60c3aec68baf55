Namespace WelnoNo
Partial Class frmCxc_ManModCdx
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LimpiaToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents panCnt As System.Windows.Forms.Panel
    Friend WithEvents lblBDCnt As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

    Friend WithEvents mnuConTip As System.Windows.Forms.MenuItem


End Class
End Namespace
