Imports System.data.SqlClient
Imports System.io
Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

End Class
End Namespace
