Namespace WelnoNo
    ''' <summary>
    ''' Despliega el logo de la empresa (las formas la crean; el logo lo carga claseLogoSierra).
    ''' </summary>
    Public Class claseExhibeLogo
    End Class
End Namespace
