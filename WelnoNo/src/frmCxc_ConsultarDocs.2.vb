Imports System.Data.OleDb

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarDocs
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


End Class
End Namespace
