Imports System.IO
Imports System.Net
Namespace WelnoNo
    ''' <summary>
    ''' Acceso directo > Manuales. Trae el manual modManualSis de la carpeta modPathMan del servidor
    ''' de documentación y lo abre con el visor del sistema. El servidor es mstrUrl
    ''' ("http://usuario:contraseña@" &amp; mSvr) o, sin él, "http://" &amp; mSvr; la variable de
    ''' ambiente CXC_MANUALES_URL, si existe, lo sustituye (pruebas con un servidor local).
    ''' </summary>
    Public Class claseManualUsuario

        Public Sub Proc_ManualUsuario()
            Dim strBase As String
            Dim strUrl As String
            Dim strArchivo As String
            Dim uriManual As Uri
            Dim vecUsr() As String
            Dim wclManual As New WebClient
            Try
                strBase = Environment.GetEnvironmentVariable("CXC_MANUALES_URL")
                If strBase Is Nothing OrElse strBase.Trim = "" Then
                    If Not mstrUrl Is Nothing AndAlso mstrUrl.Trim <> "" Then
                        strBase = mstrUrl
                    Else
                        strBase = "http://" & mSvr
                    End If
                End If
                ' modPathMan empieza y termina con "/"; la base no debe terminar con una.
                strUrl = strBase.Trim.TrimEnd("/"c) & modPathMan & modManualSis
                uriManual = New Uri(strUrl)
                ' El usuario y la contraseña del URL se mandan como credenciales.
                If uriManual.UserInfo <> "" Then
                    vecUsr = Uri.UnescapeDataString(uriManual.UserInfo).Split(New Char() {":"c}, 2)
                    If vecUsr.Length = 2 Then
                        wclManual.Credentials = New NetworkCredential(vecUsr(0), vecUsr(1))
                    Else
                        wclManual.Credentials = New NetworkCredential(vecUsr(0), "")
                    End If
                End If
                strArchivo = Path.Combine(Path.GetTempPath(), modManualSis)
                wclManual.DownloadFile(uriManual, strArchivo)
                Try
                    Process.Start(strArchivo)
                Catch exAbrir As System.ComponentModel.Win32Exception
                    ' Mono en Linux no pasa un documento a xdg-open aunque lo encuentre; se llama
                    ' directo.
                    If Environment.OSVersion.Platform <> PlatformID.Unix Then Throw
                    Process.Start("xdg-open", """" & strArchivo & """")
                End Try
            Catch ex As Exception
                MessageBox.Show("No se pudo abrir el manual " & modManualSis & vbCr & ex.Message, "Manuales", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                wclManual.Dispose()
            End Try
        End Sub
    End Class
End Namespace
