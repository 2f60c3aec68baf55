Imports System.Data.SqlClient
Imports System
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32
Namespace WelnoNo
Public Class claseLicenciamiento
    ''' <summary>
    ''' Decrypted fields from the license key are parsed into the SS-suffixed strings. The
    ''' Te-suffixed strings hold the caller's values, which Valida_Acceso compares against them.
    ''' </summary>
    Dim strRegistroLicencia As RegistroLicencia
    Dim strLicencia As String
    Dim strClaveLicencia, strNombreFiscal, strCodigo As String
    Dim strLicenciaTe, strNombreFiscalTe, strCodigoTe As String
    Dim bolAutLicencia As Boolean
    Dim intLongReg As Integer = 1024
    Dim intMensaje As Integer
    Dim intDias As Integer
    Dim strLicenciaSS, strNombreFiscalSS, strCodigoSS, strClaveSS, strAutorizacionesSS As String
    Dim strStatusPruebaSS, strFechaPruebaSS, strNumAutSS, strNumStaSS, strRemAutSS As String
    Dim datFechaSS As Date
    Dim strBase10, strBase40, strBase40F As String
    Dim dblBase10, dblE1, dblE2, dblE3, dblE4 As Double
    Dim bolErrorLicencia, bolErrorAutoriza As Boolean
    Dim intDiasPrueba, intSistema, intNumAut, intNumSta, intI As Integer
    Dim strNumAut, strNumSta, strFechaPrueba As String
    Dim DatFechaPrueba As Date
    ''' <summary>
    ''' intMax and intNum are the inputs of Convierte_Decimal_a_Binario, which leaves its result in
    ''' strBin. Callers must set both before each call.
    ''' </summary>
    Dim intK, intNum, intMax As Long
    ''' <summary>
    ''' strValid holds the 94-character check string that starts at offset 716 of the decrypted
    ''' license record. strFue holds the path that Leer_LicenciaPc opens.
    ''' </summary>
    Dim strBin, strValid, strFue As String
    Dim strRegistro As String
    Dim strServidor As String
    Dim bolErrorLicPc As Boolean
    Dim RegLicPc As RegistroLicPc
    Dim RegSvr As RegistroServidor
    ''' <summary>
    ''' The path starts with the first two characters of the current directory, the drive and colon.
    ''' A current directory of C:\App gives C:\WinLic\LicSvr.key.
    ''' </summary>
    Dim strSvr As String = Mid(CurDir, 1, 2) & "\WinLic\LicSvr.key"
    ''' <summary>
    ''' Built the same drive-relative way, this fixed file is what Leer_LicenciaTemporal reads.
    ''' </summary>
    Dim strPathLicZalvirio As String = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
    Dim BolErrorSvr As String
    Dim strNumeroAutSS As String
    Dim strNumeroStaSS As String
    Dim strCnx As String
    ''' <summary>
    ''' FuncCls decrypts the single line of each key file before its fixed-width fields are sliced.
    ''' </summary>
    Dim FuncCls As New EncDecMD5()
    Dim strNomSvr As String = "(local)"
    Dim strLinea As String
    Dim strPathSsDat As String
    Dim objStreamReader As StreamReader
    Dim objDesencriptado
    Dim objStreamWriter As StreamWriter
    Dim objEncriptado
    ''' <summary>
    ''' Set by Autoriza_Licencia. It is True only when Valida_Acceso grants access through a trial,
    ''' expiry or full-check branch.
    ''' </summary>
    Public ReadOnly Property bolAutorizaLicencia() As Boolean
        Get
            Return bolAutLicencia
        End Get
    End Property
    Public WriteOnly Property ClaveLicencia() As String
        Set(ByVal Value As String)
            strClaveLicencia = Value
        End Set
    End Property
    Public WriteOnly Property NombreFiscal() As String
        Set(ByVal Value As String)
            strNombreFiscal = Value
        End Set
    End Property
    Public WriteOnly Property Codigo() As String
        Set(ByVal Value As String)
            strCodigo = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is a 1-based position into the per-system flag strings and the 10-character trial
    ''' date slots. A non-numeric string makes the conversion throw.
    ''' </summary>
    Public WriteOnly Property Sistema() As String
        Set(ByVal Value As String)
            intSistema = CType(Value, Integer)
        End Set
    End Property
    Public WriteOnly Property NombreServer() As String
        Set(ByVal Value As String)
            strServidor = Value
        End Set
    End Property
    Public ReadOnly Property bolLicPc() As Boolean
        Get
            Return bolErrorLicPc
        End Get
    End Property
    Public ReadOnly Property bolValidaSvr() As Boolean
        Get
            Return BolErrorSvr
        End Get
    End Property
    ''' <summary>
    ''' Reads only the first line and slices it at fixed 1-based offsets: license number 1-6, fiscal
    ''' name 7-86, code 87-94, key 95-102, authorization flags 103-152, trial flags 153-202, trial
    ''' dates 203-702, then counts, remaining value, PC license and the check string. A failure only
    ''' sets bolErrorLicencia, which Autoriza_Licencia tests.
    ''' </summary>
    Private Sub Leer_LicenciaSS()
        strLicencia = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            strLicenciaSS = Mid(strLinea, 1, 6).Trim
            strNombreFiscalSS = Mid(strLinea, 7, 80).Trim
            strCodigoSS = Mid(strLinea, 87, 8).Trim
            strClaveSS = Mid(strLinea, 95, 8).Trim
            strAutorizacionesSS = Mid(strLinea, 103, 50).Trim
            strStatusPruebaSS = Mid(strLinea, 153, 50).Trim
            strFechaPruebaSS = Mid(strLinea, 203, 500).Trim
            strNumAutSS = Mid(strLinea, 703, 2).Trim
            strNumStaSS = Mid(strLinea, 705, 2).Trim
            strRemAutSS = Mid(strLinea, 707, 3).Trim
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            strValid = Mid(strLinea, 716, 94).Trim
            objStreamReader.Close()
            bolErrorLicencia = False
        Catch ex As Exception
            bolErrorLicencia = True
        End Try
    End Sub
    ''' <summary>
    ''' modCnx picks the location. The value 1 reads from the share named by modNomSvrSql, which
    ''' Leer_servidor fills, so that method must run first. Every other value uses the local drive.
    ''' </summary>
    Public Sub Leer_LicenciaPc()
        Select Case modCnx
            Case 0
                strFue = Mid(CurDir, 1, 2) & "\WinLic\LicPc.key"
            Case 1
                ' With modNomSvrSql = "HOST" this reads \\HOST\c\WinLic\LicPc.key.
                strFue = "\\" & modNomSvrSql & "\c\WinLic\LicPc.key"
            Case 2
                strFue = Mid(CurDir, 1, 2) & "\WinLic\LicPc.key"
            Case Else
                strFue = Mid(CurDir, 1, 2) & "\WinLic\LicPc.key"
        End Select
        Try
            objStreamReader = New StreamReader(strFue)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' Only the first six decrypted characters are kept, as the PC license number.
            mLicPc = Mid(strLinea, 1, 6).Trim
            objStreamReader.Close()
            bolErrorLicPc = False
        Catch ex As Exception
            MessageBox.Show("Error al leer licencia sskey:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorLicPc = True
        End Try
    End Sub
    ''' <summary>
    ''' The module connection values are cleared first, so a failed read leaves them empty rather
    ''' than stale. The line is then sliced into server (1-50), password (51-58) and two 6-character
    ''' database fields.
    ''' </summary>
    Public Sub Leer_servidor()
        modSvrSql = ""
        modPswSql = ""
        modAccBD = ""
        modAccBD2 = ""
        modNomSvrSql = ""
        Try
            objStreamReader = New StreamReader(strSvr)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            modSvrSql = Mid(strLinea, 1, 50).Trim
            modPswSql = Mid(strLinea, 51, 8).Trim
            modPswSql = mPswSql
            modAccBD = Mid(strLinea, 59, 6).Trim
            modAccBD2 = Mid(strLinea, 65, 6).Trim
            modNomSvrSql = modSvrSql
            ' Keeps the part before the first backslash, so "HOST\SQLEXPRESS" gives "HOST" for the
            ' share path in Leer_LicenciaPc. A name without a backslash is kept whole.
            For intI = 1 To Len(modNomSvrSql)
                If Mid(modNomSvrSql, intI, 1) = "\" Then
                    modNomSvrSql = Mid(modNomSvrSql, 1, intI - 1)
                    Exit For
                End If
            Next
            mErrorLeerSvr = False
            objStreamReader.Close()
        Catch ex As Exception
            mErrorLeerSvr = True
            ' The reader can be unset if opening the file failed, hence the check before closing.
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills modClaveLicencia from the fixed temporary key. Leer_Licencia_SSkey builds its file
    ''' name from that value, so this read must come first.
    ''' </summary>
    Public Sub Leer_LicenciaTemporal()
        Try
            objStreamReader = New StreamReader(strPathLicZalvirio)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            modClaveLicencia = Mid(strLinea, 1, 6).Trim
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            modCodigo = Mid(strLinea, 87, 8).Trim
            objStreamReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & vbCr & "Licencia temporal", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub Leer_Licencia_SSkey()
        strClaveLicencia = modClaveLicencia
        ' A modClaveLicencia of "123456" gives modPathLics\SS123456.key.
        strLicencia = modPathLics & "\SS" & strClaveLicencia & ".key"
        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            strLicenciaSS = Mid(strLinea, 1, 6).Trim
            strNombreFiscalSS = Mid(strLinea, 7, 80).Trim
            strCodigoSS = Mid(strLinea, 87, 8).Trim
            strClaveSS = Mid(strLinea, 95, 8).Trim
            strAutorizacionesSS = Mid(strLinea, 103, 50).Trim
            strStatusPruebaSS = Mid(strLinea, 153, 50).Trim
            strFechaPruebaSS = Mid(strLinea, 203, 500).Trim
            strNumeroAutSS = Mid(strLinea, 703, 2).Trim
            strNumeroStaSS = Mid(strLinea, 705, 2).Trim
            ' Uses the same offsets as Leer_LicenciaSS but copies the fields into module-level
            ' values for the rest of the program. mExisteLicSs tells whether the file was read.
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim
            modCnr = Mid(strLinea, 707, 3).Trim
            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim
            objStreamReader.Close()
            mExisteLicSs = True
        Catch ex As Exception
            mExisteLicSs = False
            MessageBox.Show(ex.Message.ToString, "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Set ClaveLicencia, NombreFiscal, Codigo and Sistema before calling, then read the result
    ''' through bolAutorizaLicencia.
    ''' </summary>
    Public Sub Autoriza_Licencia()
        strLicenciaTe = strClaveLicencia
        strNombreFiscalTe = strNombreFiscal
        strCodigoTe = strCodigo
        Leer_LicenciaSS()
        If bolErrorLicencia = False Then
            Valida_Acceso()
        Else
            bolAutLicencia = False
        End If
    End Sub
    ''' <summary>
    ''' The checks run in order, and the first failure shows its message and returns. The flag
    ''' counts and the expiry date are computed first because later checks compare against them.
    ''' </summary>
    Private Sub Valida_Acceso()
        Calcula_NumeroAutSta()
        strBase40 = strClaveSS
        Calcula_FechaVigencia()
        ' Rejects the license when the stored trial-flag count differs from the recount while the
        ' stored authorization count matches its recount.
        If strNumStaSS <> strNumSta And strNumAutSS = strNumAut Then
            intMensaje = 8
            ExhibeMensaje()
            bolAutLicencia = False
            Exit Sub
        End If
        If Trim(strNombreFiscalTe) <> Trim(strNombreFiscalSS) Then
            intMensaje = 8
            ExhibeMensaje()
            bolAutLicencia = False
            Exit Sub
        End If
        If strCodigoTe <> strCodigoSS Then
            intMensaje = 8
            ExhibeMensaje()
            bolAutLicencia = False
            Exit Sub
        End If
        ' A "1" at position Sistema of the trial flags selects the trial branch. An empty or
        ' non-digit character there makes the conversion throw, and nothing here catches it.
        If CType(Mid(strStatusPruebaSS, intSistema, 1), Double) = 1 Then
            ' Each system has a 10-character date slot read as day at 1-2, month at 4-5 and year
            ' at 7-10. For example, Sistema 3 reads characters 21-30.
            strFechaPrueba = Mid(strFechaPruebaSS, 10 * (intSistema - 1) + 1, 10)
            DatFechaPrueba = DateSerial(Val(Mid(strFechaPrueba, 7, 4)), Val(Mid(strFechaPrueba, 4, 2)), Val(Mid(strFechaPrueba, 1, 2)))
            ' DateDiff counts from today to the end date, so it stays positive while the date is
            ' in the future. A result of 1 means today is the last day.
            intDiasPrueba = DateDiff(DateInterval.Day, Today, DatFechaPrueba)
            If intDiasPrueba > 0 Then
                Select Case intDiasPrueba
                    Case 1
                        intMensaje = 1
                        ExhibeMensaje()
                        bolAutLicencia = True
                        Exit Sub
                    Case Else
                        intMensaje = 2
                        ExhibeMensaje()
                        bolAutLicencia = True
                        Exit Sub
                End Select
            Else
                intMensaje = 3
                ExhibeMensaje()
                bolAutLicencia = False
                Exit Sub
            End If
        ElseIf CType(Mid(strAutorizacionesSS, intSistema, 1), Double) = 1 Then
            intDias = DateDiff(DateInterval.Day, Today, datFechaSS)
            ' With 1 to 7 days left, the method warns and returns authorized at once. With 8 or
            ' more it falls through to the check-string tests without a message. Zero or fewer
            ' days denies access.
            If intDias > 0 Then
                If intDias < 8 Then
                    If intDias = 1 Then
                        intMensaje = 4
                        ExhibeMensaje()
                        bolAutLicencia = True
                        Exit Sub
                    Else
                        intMensaje = 5
                        ExhibeMensaje()
                        bolAutLicencia = True
                        Exit Sub
                    End If
                End If
            Else
                intMensaje = 6
                ExhibeMensaje()
                bolAutLicencia = False
                Exit Sub
            End If
        Else
            intMensaje = 7
            ExhibeMensaje()
            bolAutLicencia = False
            Exit Sub
        End If
        ' Each count and number is rewritten as a fixed-width bit string and must match its slice
        ' of strValid: 7 bits at 1, 7 at 8, 20 at 15, 20 at 35 and 10 at 55.
        intMax = 7
        intNum = Val(strNumAutSS)
        Convierte_Decimal_a_Binario()
        If strBin <> Mid(strValid, 1, 7) Then
            Licencia_Modificada()
            Exit Sub
        End If
        intMax = 7
        intNum = Val(strNumStaSS)
        Convierte_Decimal_a_Binario()
        If strBin <> Mid(strValid, 8, 7) Then
            Licencia_Modificada()
            Exit Sub
        End If
        intMax = 20
        intNum = Val(mLicAutPc)
        Convierte_Decimal_a_Binario()
        If strBin <> Mid(strValid, 15, 20) Then
            Licencia_Modificada()
            Exit Sub
        End If
        intMax = 20
        intNum = Val(strLicenciaSS)
        Convierte_Decimal_a_Binario()
        If strBin <> Mid(strValid, 35, 20) Then
            Licencia_Modificada()
            Exit Sub
        End If
        intMax = 10
        intNum = Val(strRemAutSS)
        Convierte_Decimal_a_Binario()
        If strBin <> Mid(strValid, 55, 10) Then
            Licencia_Modificada()
            Exit Sub
        End If
        ' The key's eight characters sit in strValid at descending positions 92 to 75, and the
        ' code's at 93 to 76. Both must read back exactly.
        strBin = Mid(strValid, 92, 1) & Mid(strValid, 90, 1) & Mid(strValid, 87, 1) & _
                Mid(strValid, 85, 1) & Mid(strValid, 82, 1) & Mid(strValid, 80, 1) & _
                Mid(strValid, 77, 1) & Mid(strValid, 75, 1)
        If strBin <> strClaveSS Then
            Licencia_Modificada()
            Exit Sub
        End If
        strBin = Mid(strValid, 93, 1) & Mid(strValid, 91, 1) & Mid(strValid, 88, 1) & _
                Mid(strValid, 86, 1) & Mid(strValid, 83, 1) & Mid(strValid, 81, 1) & _
                Mid(strValid, 78, 1) & Mid(strValid, 76, 1)
        If strBin <> strCodigoSS Then
            Licencia_Modificada()
            Exit Sub
        End If
        bolAutLicencia = True
    End Sub
    Private Sub Licencia_Modificada()
        intMensaje = 8
        ExhibeMensaje()
        bolAutLicencia = False
    End Sub
    ''' <summary>
    ''' Builds intMax+1 bits from 2^intMax down to 2^0, then drops the first, leaving exactly intMax
    ''' characters. With intMax 7 and intNum 5 this gives 00000101, trimmed to 0000101. Bits at
    ''' 2^intMax or higher are lost.
    ''' </summary>
    Private Sub Convierte_Decimal_a_Binario()
        intNum = Val(intNum)
        strBin = ""
        For intK = intMax To 0 Step -1
            If intNum And 2 ^ intK Then
                strBin = strBin & "1"
            Else
                strBin = strBin & "0"
            End If
        Next intK
        strBin = Mid$(strBin, 2)
    End Sub
    ''' <summary>
    ''' Sums the digit flags over modMaxSistemas positions and formats the total as two digits, so
    ''' flags "1101" give "03". Positions past the end add 0 through Val.
    ''' </summary>
    Private Sub Calcula_NumeroAutSta()
        intNumAut = 0
        intNumSta = 0
        For intI = 1 To modMaxSistemas
            intNumAut = intNumAut + Val(Mid(strAutorizacionesSS, intI, 1))
            intNumSta = intNumSta + Val(Mid(strStatusPruebaSS, intI, 1))
        Next intI
        strNumAut = Format$(intNumAut, "00")
        strNumSta = Format$(intNumSta, "00")
    End Sub
    Private Sub Calcula_FechaVigencia()
        Try
            ' Reorders the eight key characters as positions 4,6,8,1,7,5,2,3 and keeps the last
            ' four, which are original positions 7,5,2,3.
            strBase40 = Mid(strBase40, 4, 1) & Mid(strBase40, 6, 1) & Mid(strBase40, 8, 1) & Mid(strBase40, 1, 1) & Mid(strBase40, 7, 1) & Mid(strBase40, 5, 1) & Mid(strBase40, 2, 1) & Mid(strBase40, 3, 1)
            strBase40F = Mid(strBase40, 5, 4)
            strBase40 = strBase40F
            Calcula_Base10()
            strBase40F = strBase10
            ' Reads the decimal string as ddmmyy, so "101020" gives DateSerial(20, 10, 10). Any
            ' failure is swallowed, and datFechaSS keeps its previous value.
            datFechaSS = DateSerial(CInt(Mid(strBase40F, 5, 2)), CInt(Mid(strBase40F, 3, 2)), CInt(Mid(strBase40F, 1, 2)))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Treats four characters as base-40 digits, most significant first, each worth its character
    ''' code minus 48 so "0" is 0. For example, "0123" gives 3 + 2*40 + 1*1600 = 1683.
    ''' </summary>
    Private Sub Calcula_Base10()
        Try
            dblE4 = Asc(Mid(strBase40, 1, 1)) - 48
            dblE3 = Asc(Mid(strBase40, 2, 1)) - 48
            dblE2 = Asc(Mid(strBase40, 3, 1)) - 48
            dblE1 = Asc(Mid(strBase40, 4, 1)) - 48
            dblBase10 = dblE1 * 1 + dblE2 * 40 + dblE3 * 40 ^ 2 + dblE4 * 40 ^ 3
            ' Str puts a leading space before a positive number, which is removed here. Only one
            ' zero is added, so 1683 becomes "01683", still short of six.
            strBase10 = Mid(Str(dblBase10), 2)
            If Len(strBase10) <> 6 Then
                strBase10 = "0" & strBase10
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Codes 1-3 cover the trial, 4-6 the authorized period, 7 an unauthorized system and 8 a
    ''' failed check. Codes 2 and 5 print intDiasPrueba and intDias, which must be set first.
    ''' </summary>
    Private Sub ExhibeMensaje()
        Select Case intMensaje
            Case Is = 1
                MessageBox.Show("Hoy es el último día de prueba", "Acceso de prueba autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case Is = 2
                MessageBox.Show("Sistema en prueba. Quedan " & intDiasPrueba & " días de prueba", "Acceso autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Is = 3
                MessageBox.Show("El período de prueba terminó. Comuníquese a Norvex.", "Acceso no autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case Is = 4
                MessageBox.Show("Hoy es el último día de operación. Comuníquese a Norvex.", "Acceso autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case Is = 5
                MessageBox.Show("Quedan " & intDias & " días de operación. Comuníquese a Norvex.", "Acceso autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Is = 6
                MessageBox.Show("El tiempo autorizado terminó. Comuníquese a Norvex.", "Acceso no autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case Is = 7
                MessageBox.Show("Sistema no autorizado. Comuníquese a Norvex.", "Acceso no autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case Is = 8
                MessageBox.Show("Licencia modificada. Comuníquese a Norvex.", "Acceso no autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub
End Class
End Namespace
