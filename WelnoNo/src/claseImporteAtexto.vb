Namespace WelnoNo
    ''' <summary>
    ''' Convierte un importe a letra con su moneda, como se imprime en los recibos:
    ''' 1250.5 con moneda "P" da "(MIL DOSCIENTOS CINCUENTA PESOS 50/100 M.N.)".
    ''' </summary>
    Public Class claseImporteAtexto
        Dim dblImporte As Double
        Dim strMoneda As String
        Dim strImporte As String

        ''' <summary>
        ''' Callers set the amount and the currency, call Clase_ConvierteImporteAtexto, then read
        ''' Clase_StrImporte; the text is not recomputed when the inputs change.
        ''' </summary>
        Public WriteOnly Property Clase_DblImporte() As Double
            Set(ByVal Value As Double)
                dblImporte = Value
            End Set
        End Property
        Public WriteOnly Property Clase_StrMoneda() As String
            Set(ByVal Value As String)
                strMoneda = Value
            End Set
        End Property
        Public Property Clase_StrImporte() As String
            Get
                Return strImporte
            End Get
            Set(ByVal Value As String)
                strImporte = Value
            End Set
        End Property

        Public Sub Clase_ConvierteImporteAtexto()
            ' The sign is dropped, and the amount is rounded to cents with Math.Round's default
            ' to-even rule, so -2.345 gives 2.34.
            Dim decImporte As Decimal = Math.Round(CDec(Math.Abs(dblImporte)), 2)
            Dim lngEnteros As Long = CLng(Math.Floor(decImporte))
            ' After rounding, cents always fall from 0 to 99; 1250.5 gives 1250 and 50.
            Dim intCentavos As Integer = CInt((decImporte - lngEnteros) * 100)
            Dim strLetra As String = Letras(lngEnteros)
            ' Any other code, including Nothing, is written as pesos.
            If strMoneda = "D" Then
                strLetra = strLetra & IIf(lngEnteros = 1, " DOLAR ", " DOLARES ") & Format(intCentavos, "00") & "/100 USD"
            Else
                ' Exact millions take DE, as in UN MILLON DE PESOS; 2500000 does not.
                If lngEnteros >= 1000000 AndAlso lngEnteros Mod 1000000 = 0 Then strLetra = strLetra & " DE"
                strLetra = strLetra & IIf(lngEnteros = 1, " PESO ", " PESOS ") & Format(intCentavos, "00") & "/100 M.N."
            End If
            strImporte = "(" & strLetra & ")"
        End Sub

        ''' <summary>
        ''' Splits the number at millions, thousands and hundreds, and each remainder is worded by a
        ''' smaller recursive call.
        ''' </summary>
        Private Function Letras(ByVal lngNum As Long) As String
            Dim strUnidades() As String = {"CERO", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE", "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
            Dim strDecenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
            Dim strCentenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}
            ' Up to 29 each number has its own word, so 21 is VEINTIUN while 31 is TREINTA Y UN.
            If lngNum < 30 Then Return strUnidades(lngNum)
            If lngNum < 100 Then
                Return strDecenas(lngNum \ 10) & IIf(lngNum Mod 10 = 0, "", " Y " & strUnidades(lngNum Mod 10))
            End If
            ' Exactly 100 is CIEN; 101 to 199 use CIENTO followed by the remainder.
            If lngNum = 100 Then Return "CIEN"
            If lngNum < 1000 Then
                Return strCentenas(lngNum \ 100) & IIf(lngNum Mod 100 = 0, "", " " & Letras(lngNum Mod 100))
            End If
            If lngNum < 1000000 Then
                ' Thousands recurse on the quotient: 21000 gives VEINTIUN MIL and 1000 gives just
                ' MIL.
                Return IIf(lngNum \ 1000 = 1, "MIL", Letras(lngNum \ 1000) & " MIL") & IIf(lngNum Mod 1000 = 0, "", " " & Letras(lngNum Mod 1000))
            End If
            Return IIf(lngNum \ 1000000 = 1, "UN MILLON", Letras(lngNum \ 1000000) & " MILLONES") & IIf(lngNum Mod 1000000 = 0, "", " " & Letras(lngNum Mod 1000000))
        End Function
    End Class
End Namespace
