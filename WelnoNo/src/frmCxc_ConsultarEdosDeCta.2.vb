Imports System.Math

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
End Namespace
