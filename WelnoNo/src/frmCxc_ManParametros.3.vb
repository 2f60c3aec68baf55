Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
End Namespace
