Namespace WelnoNo
Partial Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form

    Friend WithEvents Porc As WelnoNo.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVen As System.Windows.Forms.CheckBox
    Friend WithEvents chkEma As System.Windows.Forms.CheckBox
    Friend WithEvents chkPdf As System.Windows.Forms.CheckBox
    Friend WithEvents fraLiq As System.Windows.Forms.GroupBox
    Friend WithEvents chkImpTodo As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalcularToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents mnuConLoc As System.Windows.Forms.MenuItem
End Class
End Namespace
