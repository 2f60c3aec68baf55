Namespace WelnoNo
Partial Public Class frmCxc_ManBorCdx
    Inherits System.Windows.Forms.Form

End Class
End Namespace
