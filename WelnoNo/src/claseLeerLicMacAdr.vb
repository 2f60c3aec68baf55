Namespace WelnoNo
    ''' <summary>
    ''' Tipo de un campo del menú principal (frmCxc_MenuPrincipal.vb). El arranque no usa ninguno
    ''' de sus miembros, así que la clase queda sin ellos.
    ''' </summary>
    Public Class claseLeerLicMacAdr
    End Class
End Namespace
