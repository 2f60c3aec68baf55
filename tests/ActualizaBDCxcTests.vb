Public Class ActualizaBDCxcTests
    ''' <summary>
    ''' Una base de cuentas por cobrar recien creada pasa por los doce bloques del actualizador: queda con
    ''' doce "1" en el vector, las columnas nuevas y las vistas, y AutVerCxc la da por compatible.
    ''' </summary>
    <Fact>
    Public Sub Actualiza_una_base_nueva_con_sus_doce_bloques()
        Dim strBD As String = "BDCxc_000998_" & Ano
        Prueba.CrearBase(strBD, "BDCxc.sql")
        Dim strCadena As String = Prueba.CadenaDe(strBD)
        Dim cla As New dllActualizaBDCxc.claActBDCxc

        Assert.Equal("False", cla.AutVerCxc(strCadena))

        Dim strVector As String = CStr(Prueba.EscalarEn(strBD, "SELECT CxcVersion_Vector FROM CxcVersion"))
        Assert.Equal(12, strVector.Trim.Replace("0", "").Length)
        For Each strVista As String In {"vwDoc", "vwCdx", "vwLoc", "vwCre", "vwCob"}
            Prueba.EscalarEn(strBD, "SELECT COUNT(*) FROM " & strVista)
        Next
        Prueba.EscalarEn(strBD, "SELECT COUNT(CxcDoc_Erp) FROM CxcDoc")
        ' Una segunda pasada no repite bloques y sigue compatible.
        Assert.Equal("False", cla.AutVerCxc(strCadena))
    End Sub

    ''' <summary>Una base cuya version no puede leerse (no tiene CxcVersion) no se da por actualizada.</summary>
    <Fact>
    Public Sub Una_base_que_no_se_puede_leer_no_queda_como_actualizada()
        Prueba.CrearBase("BDCxc_000997_" & Ano, "BDSeg.sql")
        Dim cla As New dllActualizaBDCxc.claActBDCxc
        Dim strResultado As String
        Try
            strResultado = cla.AutVerCxc(Prueba.CadenaDe("BDCxc_000997_" & Ano))
        Catch ex As ArgumentException
            strResultado = "error"
        End Try
        Assert.NotEqual("False", strResultado)
    End Sub
End Class
