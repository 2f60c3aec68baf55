Imports System.Management
Namespace WelnoNo
    ''' <summary>
    ''' Direcciones físicas (MAC) de los adaptadores de red con IP de la máquina, por WMI
    ''' (Win32_NetworkAdapterConfiguration). Licencia_MacAdr las deja en modLicMacAdr(1..10), donde
    ''' Leer_mLicPc del menú principal busca la licencia de la Pc (mLicPc).
    ''' </summary>
    Public Class claseMacAdr
        Public Sub Licencia_MacAdr()
            Dim intI As Integer
            Dim mcAdaptadores As ManagementClass
            For intI = 1 To 10
                modLicMacAdr(intI) = ""
            Next intI
            intI = 0
            Try
                mcAdaptadores = New ManagementClass("Win32_NetworkAdapterConfiguration")
                For Each moAdaptador As ManagementObject In mcAdaptadores.GetInstances()
                    If intI < 10 AndAlso CBool(moAdaptador("IPEnabled")) AndAlso moAdaptador("MACAddress") IsNot Nothing Then
                        intI = intI + 1
                        modLicMacAdr(intI) = moAdaptador("MACAddress").ToString
                    End If
                    moAdaptador.Dispose()
                Next
                mcAdaptadores.Dispose()
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
