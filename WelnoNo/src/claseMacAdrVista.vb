Imports System.Net.NetworkInformation
Namespace WelnoNo
    ''' <summary>
    ''' Direcciones físicas (MAC) de los adaptadores de red (sin el de loopback), leídas con
    ''' NetworkInterface, para Windows Vista y posteriores. Licencia_MacAdrVista las deja en
    ''' modLicMacAdr(1..10) con el mismo formato que claseMacAdr ("00:1A:2B:3C:4D:5E").
    ''' </summary>
    Public Class claseMacAdrVista
        Public Sub Licencia_MacAdrVista()
            Dim intI As Integer
            Dim bytMac() As Byte
            Dim strMac As String
            Dim intJ As Integer
            For intI = 1 To 10
                modLicMacAdr(intI) = ""
            Next intI
            intI = 0
            Try
                For Each nicAdaptador As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                    If intI < 10 AndAlso nicAdaptador.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                        bytMac = nicAdaptador.GetPhysicalAddress().GetAddressBytes()
                        If bytMac.Length > 0 Then
                            strMac = ""
                            For intJ = 0 To bytMac.Length - 1
                                If intJ > 0 Then strMac = strMac & ":"
                                strMac = strMac & bytMac(intJ).ToString("X2")
                            Next intJ
                            intI = intI + 1
                            modLicMacAdr(intI) = strMac
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
