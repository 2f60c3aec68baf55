' Tipos de los campos ActualizaBDCnt, ActualizaBDope, ActualizaSsDat, ActualizaSskey e
' InstServSierra del menú principal (frmCxc_MenuPrincipal.vb). El arranque no usa ninguno de sus
' miembros, así que las clases quedan sin ellos.

Namespace dllActualizaBDCnt
    ''' <summary>
    ''' Representa la biblioteca compañera dllActualizaBDCnt (actualización de la base de datos de
    ''' Contabilidad), que no forma parte de estos fuentes.
    ''' </summary>
    Public Class claActBDCnt
    End Class
End Namespace

Namespace dllActualizaBDOpe
    ''' <summary>
    ''' Representa la biblioteca compañera dllActualizaBDOpe (actualización de la base de datos de
    ''' Operación), que no forma parte de estos fuentes.
    ''' </summary>
    Public Class claActBDOpe
    End Class
End Namespace

Namespace dllActualizaSsDat
    ''' <summary>
    ''' Representa la biblioteca compañera dllActualizaSsDat (archivo ss.dat), que no forma parte
    ''' de estos fuentes.
    ''' </summary>
    Public Class claActSsDat
    End Class
End Namespace

Namespace dllActualizaSsKey
    ''' <summary>
    ''' Representa la biblioteca compañera dllActualizaSsKey (archivos de licencia), que no forma
    ''' parte de estos fuentes.
    ''' </summary>
    Public Class claActSsKey
    End Class
End Namespace

Namespace dllInstServSierra
    ''' <summary>
    ''' Representa la biblioteca compañera dllInstServSierra (instalación del servicio), que no
    ''' forma parte de estos fuentes.
    ''' </summary>
    Public Class claInstServSierra
    End Class
End Namespace
