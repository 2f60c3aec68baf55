Imports System.IO
Namespace WelnoNo
    ''' <summary>
    ''' Carga el logo y el icono de las formas desde los archivos que indican modLogoChico y
    ''' modLogoSierra; si el archivo no existe queda una imagen en blanco.
    ''' </summary>
    Public Class claseLogoSierra
        Dim picLogo As Image
        Dim icoForma As Icon

        Public ReadOnly Property clase_picLogo1c() As Image
            Get
                Return picLogo
            End Get
        End Property

        Public ReadOnly Property clase_icon() As Icon
            Get
                Return icoForma
            End Get
        End Property

        Public Sub clase_ExhibeLogo()
            Dim bmpLogo As Bitmap
            Try
                If modLogoChico <> "" AndAlso File.Exists(modLogoChico) Then
                    picLogo = Image.FromFile(modLogoChico)
                Else
                    picLogo = New Bitmap(1, 1)
                End If
            Catch ex As Exception
                picLogo = New Bitmap(1, 1)
            End Try
            Try
                If modLogoSierra <> "" AndAlso File.Exists(modLogoSierra) Then
                    bmpLogo = New Bitmap(Image.FromFile(modLogoSierra), 32, 32)
                Else
                    bmpLogo = New Bitmap(32, 32)
                End If
                icoForma = Icon.FromHandle(bmpLogo.GetHicon())
            Catch ex As Exception
                icoForma = Nothing
            End Try
        End Sub
    End Class
End Namespace
