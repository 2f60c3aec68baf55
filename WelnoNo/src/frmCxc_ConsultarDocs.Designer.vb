Namespace WelnoNo
Partial Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FiltrarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
End Namespace
