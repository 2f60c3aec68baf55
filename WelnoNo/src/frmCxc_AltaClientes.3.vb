Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form
End Class
End Namespace
