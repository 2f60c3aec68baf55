Imports System.Security.Cryptography
Namespace WelnoNo
    ''' <summary>
    ''' Cifrado de los archivos de configuracion y de licencia. La clave del cifrado no forma parte
    ''' de estos fuentes, asi que ningun archivo puede descifrarse: DecryptPassword siempre falla
    ''' y quien la llama trata el archivo como ilegible.
    ''' </summary>
    Public Class EncDecMD5
        Public Function DecryptPassword(ByVal strTexto As String) As String
            Throw New CryptographicException("No hay clave para descifrar el archivo.")
        End Function
    End Class
End Namespace
