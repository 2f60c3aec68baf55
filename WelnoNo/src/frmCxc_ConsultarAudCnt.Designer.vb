Namespace WelnoNo
    Partial Class frmCxc_ConsultarAudCnt
        Inherits System.Windows.Forms.Form

        Friend WithEvents cmbTip As System.Windows.Forms.ComboBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
        Friend WithEvents cmbAudCxp As System.Windows.Forms.ComboBox
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
        Friend WithEvents grdDoc2 As System.Windows.Forms.DataGrid
        Friend WithEvents grdCdx2 As System.Windows.Forms.DataGrid
        Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
        Friend WithEvents Label15 As System.Windows.Forms.Label
        Friend WithEvents Label16 As System.Windows.Forms.Label
        Friend WithEvents lblMov As System.Windows.Forms.Label
        Friend WithEvents lblDoc As System.Windows.Forms.Label
        Friend WithEvents lblCliTot As System.Windows.Forms.Label
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents lblSalTot As System.Windows.Forms.Label
        Friend WithEvents Label22 As System.Windows.Forms.Label
        Friend WithEvents Bw1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents fraAud As System.Windows.Forms.GroupBox
        Friend WithEvents cmbAud As System.Windows.Forms.ComboBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents btnAud As System.Windows.Forms.Button
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents InsertarToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents AuditarCntToolStripButton1 As System.Windows.Forms.ToolStripButton
        Friend WithEvents AuditarCxcToolStripButton1 As System.Windows.Forms.ToolStripButton
        Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
        Friend WithEvents btnCancelar As System.Windows.Forms.Button
    End Class
End Namespace
