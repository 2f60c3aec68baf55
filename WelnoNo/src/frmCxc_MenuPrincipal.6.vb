' Startup checks for the main form: they probe the accounting, receivables and tax-ID databases,
' read parameter and version tables, apply schema updates, read encrypted license and credential
' files, and create the document folders. Each probe writes a "0"/"1" flag into its own character
' of mVecCnx and sets a status field that the Conexion_a_* routines turn into label text or
' integer flags. The shared connections cnnBDCnt and cnnBDCxc are closed and disposed at the end
' of every routine, so each routine sets the connection string again before opening. Results come
' back through shared fields such as bolError, strVector and the license fields rather than return
' values.
Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Probes the accounting database and returns an empty string when it opens or is already open,
    ''' or the exception message when it fails. The parameters are not used. After a successful
    ''' open, the Finally block closes the connection again, so the call only tests that it can
    ''' connect.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' Position 4 of mVecCnx is set to "0" first and only changed to "1" after Open succeeds. A
        ' failed probe therefore leaves it at "0". For example, "11111" becomes "11101" when the
        ' open fails.
        Mid(mVecCnx, 4, 1) = "0"

        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                Mid(mVecCnx, 4, 1) = "1"
                ' Si no hay error en la apertura de la conexión
                Return ""
            Catch ex As Exception
                ' Si hay error
                Return ex.Message
            Finally
                ' Cerraremos y luego eliminaremos el objeto SqlConnection que hemos utilizado
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            ' When the connection is already open, it is left untouched and the flag stays "0"
            ' from the first line.
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Works like the accounting probe but for the receivables database, and uses position 3 of
    ''' mVecCnx as its flag.
    ''' </summary>
    Public Function PruebaConexion_BDCxc(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        Mid(mVecCnx, 3, 1) = "0"

        If cnnBDCxc.State <> ConnectionState.Open Then
            Try
                cnnBDCxc.ConnectionString = modstrcnnBDCxc
                cnnBDCxc.Open()
                Mid(mVecCnx, 3, 1) = "1"
                ' Si no hay error en la apertura de la conexión
                Return ""
            Catch ex As Exception
                ' Si hay error
                Return ex.Message
            Finally
                ' Cerraremos y luego eliminaremos el objeto SqlConnection que hemos utilizado
                cnnBDCxc.Close()
                cnnBDCxc.Dispose()
            End Try
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Works like the accounting probe but for the tax-ID database, and uses position 5 of mVecCnx
    ''' as its flag.
    ''' </summary>
    Public Function PruebaConexion_BDRfc(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        Mid(mVecCnx, 5, 1) = "0"

        If cnnBDRfc.State <> ConnectionState.Open Then
            Try
                cnnBDRfc.ConnectionString = modstrcnnBDRfc
                cnnBDRfc.Open()
                Mid(mVecCnx, 5, 1) = "1"
                ' Si no hay error en la apertura de la conexión
                Return ""
            Catch ex As Exception
                ' Si hay error
                Return ex.Message
            Finally
                ' Cerraremos y luego eliminaremos el objeto SqlConnection que hemos utilizado
                cnnBDRfc.Close()
                cnnBDRfc.Dispose()
            End Try
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Sets the status label, tooltip, staCnx and modIntCnx from the accounting probe, and reads
    ''' the accounting parameters only when the probe succeeded.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        If PruebaConexion_BDCnt() <> "" Then
            ' No hay conexion a la base de datos
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & Chr(13) & "Sin conexión a la Base de Datos.")
            staCnx = "0"
            modIntCnx = 0
        Else
            ' Hay conexion a la base de datos
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & Chr(13) & "Con conexión a la Base de Datos.")
            staCnx = "1"
            modIntCnx = 1
            Leer_ParametrosCnt()
        End If
        ' A "0" in the first position of modVecCxc means the interface was switched off by hand in
        ' the parameters. This overrides the label and staCnx even after a successful probe, but
        ' modIntCnx keeps the value set above.
        If Mid(modVecCxc, 1, 1) = "0" Then
            ' No hay conexion a la base de datos
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & Chr(13) & "La conexión a la Base de Datos está " & Chr(13) & "inactivada en forma manual." & Chr(13) & "Opción en parámetros.")
            staCnx = "0"
        End If
        ' modStaCnx receives the final value, after the manual override has been applied.
        modStaCnx = staCnx
    End Sub
    ''' <summary>
    ''' Turns the receivables probe result into mintCnxCxc: 1 when the probe returned an empty
    ''' string, 0 otherwise.
    ''' </summary>
    Private Sub Conexion_a_Cxc()
        If PruebaConexion_BDCxc() <> "" Then
            mintCnxCxc = 0
        Else
            mintCnxCxc = 1
        End If
    End Sub
    Private Sub Conexion_a_Rfc()
        If PruebaConexion_BDRfc() <> "" Then
            mintCnxRfc = 0
        Else
            mintCnxRfc = 1
        End If
    End Sub
    ''' <summary>
    ''' Reads the CntPrm row whose key is strClaveCnt and stores its third column in modVecAud.
    ''' bolExisteRegistro becomes True only when that column was read without error.
    ''' </summary>
    Private Sub Leer_ParametrosCnt()
        Try
            bolExisteRegistro = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = " & PreparaStr(strClaveCnt)
            cmdCnt = New SqlClient.SqlCommand(strPrm, cnnBDCnt)
            dapCnt.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDCnt)
            darCnt = cmdCnt.ExecuteReader()
            If darCnt.HasRows Then
                If darCnt.Read Then
                    Try
                        modVecAud = darCnt.GetString(2)
                        bolExisteRegistro = True
                    Catch ex As Exception
                        ' A failure to read the column as a string is reported here and leaves
                        ' bolExisteRegistro False. The outer Finally still releases the command,
                        ' reader and connection.
                        MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            If cmdCnt IsNot Nothing Then cmdCnt.Dispose()
            dapCnt.Dispose()
            If darCnt IsNot Nothing Then darCnt.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the label, tooltip and staCnxOpe from the operations probe and copies the result into
    ''' modStaCnxOpe. An empty result counts as connected.
    ''' </summary>
    Private Sub Conexion_a_Operacion()
        If PruebaConexion_BDOpe() <> "" Then
            ' No hay conexion a la base de datos ope
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Operación Inactivada.  " & modstrBDOpe & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Operación Inactivada." & Chr(13) & "Sin conexión a la Base de Datos.")
            staCnxOpe = "0"
        Else
            ' Hay conexion a la base de datos
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Operación Activada.  " & modstrBDOpe & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Operación Activada." & Chr(13) & "Con conexión a la Base de Datos.")
            staCnxOpe = "1"
        End If
        modStaCnxOpe = staCnxOpe
    End Sub
    ''' <summary>
    ''' Turns the point-of-sale probe result into mintCnxPdv: 1 for an empty result, 0 otherwise.
    ''' </summary>
    Private Sub Conexion_a_Pdv()
        If PruebaConexion_BDPdv() <> "" Then
            mintCnxPdv = 0
        Else
            mintCnxPdv = 1
        End If
    End Sub
    ''' <summary>
    ''' Applies two schema changes one after the other. If a change fails, for example because the
    ''' column or table already exists, the error is absorbed and only bolError records it. The
    ''' second call overwrites that flag, so afterwards bolError reflects only the CREATE TABLE.
    ''' </summary>
    Private Sub Verifica_VersionCxc()
        strVersion = "ALTER TABLE CxcPrm ADD CxcPrm_InstRfc char(100)"
        Actualiza_BDCxc()
        strVersion = "CREATE TABLE CxcDox (CxcDox_Cve char(14), CxcDox_Age char(4), CxcDox_NomAge char(80), CxcDox_Serie char(10), CxcDox_Fol int)"
        Actualiza_BDCxc()
    End Sub
    ''' <summary>
    ''' Counts the "1" characters in the first 100 positions of strVector, which
    ''' Leer_TablaVersionCxc fills. Positions past the end of the string give an empty string and
    ''' are not counted. Exactly 11 ones passes; 10 or 12 ones sets bolError and shows the
    ''' incompatibility message.
    ''' </summary>
    Private Sub Validar_Version()
        intVer = 0
        For intI = 1 To 100
            If Mid(strVector, intI, 1) = "1" Then
                intVer = intVer + 1
            End If
        Next intI
        If intVer <> 11 Then
            MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & "Instale la versión mas actualizada de software.", _
                            "Versión de software no compatible", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            bolError = True
        Else
            bolError = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the first column of the first CxcVersion row into strVector. An empty table or any
    ''' exception sets bolError to True.
    ''' </summary>
    Private Sub Leer_TablaVersionCxc()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strVersion = "SELECT * FROM CxcVersion"
            cmdVersion = New SqlClient.SqlCommand(strVersion, cnnBDCxc)
            darVersion = cmdVersion.ExecuteReader
            If darVersion.HasRows Then
                If darVersion.Read Then
                    bolError = False
                    strVector = darVersion.GetString(0).Trim
                End If
            Else
                bolError = True
            End If
        Catch ex As Exception
            bolError = True
        Finally
            cmdVersion.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the statement held in strVersion against the receivables database. Success or failure
    ''' is reported only through bolError, and exceptions are never shown to the user.
    ''' </summary>
    Private Sub Actualiza_BDCxc()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdVersion = New SqlClient.SqlCommand(strVersion, cnnBDCxc)
            dapVersion.InsertCommand = New SqlClient.SqlCommand(strVersion, cnnBDCxc)
            cmdVersion.ExecuteNonQuery()
            bolError = False
        Catch ex As Exception
            bolError = True
        Finally
            dapVersion.Dispose()
            cmdVersion.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same as Actualiza_BDCxc, but it points the cnnBDCxc object at the operations connection
    ''' string. That is one reason the receivables routines always set modstrcnnBDCxc again before
    ''' opening.
    ''' </summary>
    Private Sub Actualiza_BDOpe()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDOpe
            cnnBDCxc.Open()
            cmdVersion = New SqlClient.SqlCommand(strVersion, cnnBDCxc)
            dapVersion.InsertCommand = New SqlClient.SqlCommand(strVersion, cnnBDCxc)
            cmdVersion.ExecuteNonQuery()
            bolError = False
        Catch ex As Exception
            bolError = True
        Finally
            dapVersion.Dispose()
            cmdVersion.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub
    Private Sub Leer_LicenciaTemporal()
        ' The first two characters of CurDir are its drive, so "D:\Apps" gives "D:" and the key
        ' file is looked for under "D:\WinLic".
        strLicencia = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
        Try
            objStreamReader = New System.IO.StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()

            ' The first line is decrypted and then split by fixed width: characters 1-6 are the
            ' license key, 7-86 the company name and 87-94 the code, each trimmed.
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString()
            modClaveLicencia = Mid(strLinea, 1, 6).Trim
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            modCodigo = Mid(strLinea, 87, 8).Trim
            objStreamReader.Close()
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
            MessageBox.Show(ex.Message.ToString & vbCr & "Licencia temporal.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the key file name from modClaveLicencia, which Leer_LicenciaTemporal sets, so that
    ''' routine has to run first. The decrypted line is then parsed into fixed-width fields.
    ''' </summary>
    Private Sub Leer_Licencia_SSkey()
        strClaveLicencia = modClaveLicencia
        strLicencia = modPathLics & "\SS" & strClaveLicencia & ".key"

        Try
            objStreamReader = New System.IO.StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()

            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString()

            strLicenciaSS = Mid(strLinea, 1, 6).Trim
            strNombreFiscalSS = Mid(strLinea, 7, 80).Trim
            strCodigoSS = Mid(strLinea, 87, 8).Trim
            strClaveSS = Mid(strLinea, 95, 8).Trim
            strAutorizacionesSS = Mid(strLinea, 103, 50).Trim
            strStatusPruebaSS = Mid(strLinea, 153, 50).Trim
            strFechaPruebaSS = Mid(strLinea, 203, 500).Trim
            strNumeroAutSS = Mid(strLinea, 703, 2).Trim
            strNumeroStaSS = Mid(strLinea, 705, 2).Trim
            ' Characters 710-715 go to both mLicAutPc and modLicPc, and characters 707-709 further
            ' down go to modCnr. Leer_StatusActivo later appends modLicPc to the license key.
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim

            modCnr = Mid(strLinea, 707, 3).Trim

            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim

            objStreamReader.Close()
            ' Set only after every field was parsed. Any failure to open, read or decrypt leaves
            ' it False and shows the message.
            mExisteLicSs = True
        Catch ex As Exception
            mExisteLicSs = False
            MessageBox.Show(ex.Message.ToString, "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
    ''' <summary>
    ''' Counts the "1" characters in the first CntVersion value into intVerCnt. The vector starts as
    ''' 100 zeros, so a missing row or a failed read gives a count of 0.
    ''' </summary>
    Private Sub Leer_TablaVersionCnt()
        Try
            strVectorCnt = StrDup(100, "0")
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strVersion = "SELECT * FROM CntVersion"
            cmdVersion = New SqlClient.SqlCommand(strVersion, cnnBDCnt)
            darVersion = cmdVersion.ExecuteReader
            If darVersion.HasRows Then
                If darVersion.Read Then
                    bolError = False
                    strVectorCnt = darVersion.GetString(0).Trim
                End If
            End If
        Catch ex As Exception
            bolError = True
        Finally
            cmdVersion.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try

        intVerCnt = 0
        For intI = 1 To 100
            If Mid(strVectorCnt, intI, 1) = "1" Then
                intVerCnt = intVerCnt + 1
            End If
        Next intI
    End Sub
    ''' <summary>
    ''' Makes sure the document folder tree exists and records the current year's statement folder
    ''' in mPathPdf. Values 0 and 2 of modCnx use the drive of the current directory, for example
    ''' "C:\SierraDocs\...". Value 1 uses the "c" share on the server named in modNomSvrSql. Any
    ''' other value creates nothing and leaves mPathPdf unchanged.
    ''' </summary>
    Private Sub Validar_CarpetaCxc()
        Select Case modCnx
            Case 0, 2
                strPath = Mid(CurDir, 1, 2) & "\SierraDocs"
                ' Folder creation errors are ignored. A path that cannot be created only shows up
                ' later, when a file is written there.
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = Mid(CurDir, 1, 2) & "\SierraDocs\EstadosDeCuenta\"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                ' The year subfolder comes from modAno, so statements are grouped by year. For
                ' example, 2024 gives "...\EstadosDeCuenta\2024".
                strPath = Mid(CurDir, 1, 2) & "\SierraDocs\EstadosDeCuenta\" & modAno
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If
                ' Los estados de cuenta en PDF (Crear_Pdf, Enviar_Email) van a esta carpeta.
                mPathPdf = strPath & "\"

                strPath = Mid(CurDir, 1, 2) & "\SierraDocs\Cxc\"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = Mid(CurDir, 1, 2) & "\SierraDocs\Bitacoras\"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If


            Case 1

                ' In the network case the path has the UNC form "\\server\c\SierraDocs", built
                ' from modNomSvrSql.
                strPath = "\\" & modNomSvrSql & "\c\SierraDocs"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SierraDocs\EstadosDeCuenta\"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SierraDocs\EstadosDeCuenta\" & modAno
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If
                ' Los estados de cuenta en PDF (Crear_Pdf, Enviar_Email) van a esta carpeta.
                mPathPdf = strPath & "\"

                strPath = "\\" & modNomSvrSql & "\c\SierraDocs\Cxc\"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" & modNomSvrSql & "\c\SierraDocs\Bitacoras\"
                If Not (System.IO.Directory.Exists(strPath)) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The credential fields are cleared first, so the ones cleared here stay empty when ss.dat is
    ''' missing or unreadable. Errors are not reported to the user.
    ''' </summary>
    Private Sub Leer_SsDat()
        mPswUsr = ""
        mPswDoc = ""
        mPswSft = ""
        mPswUti = ""
        mPswSql = ""
        mPswLic = ""

        strVerSft = strPF & strDirUti & "ss.dat"
        Try
            objStreamReader = New System.IO.StreamReader(strVerSft)
            strLinea = objStreamReader.ReadLine()

            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString()

            ' The decrypted line holds nine fields of 10 characters each, starting at positions 1,
            ' 11, 21, up to 81.
            mPswUsr = Mid(strLinea, 1, 10).Trim
            mPswDoc = Mid(strLinea, 11, 10).Trim
            mPswSft = Mid(strLinea, 21, 10).Trim
            mPswUti = Mid(strLinea, 31, 10).Trim
            mPswSql = Mid(strLinea, 41, 10).Trim
            mPswBd = Mid(strLinea, 51, 10).Trim
            mPswSrv = Mid(strLinea, 61, 10).Trim
            mPswLic = Mid(strLinea, 71, 10).Trim
            mFecVal = Mid(strLinea, 81, 10).Trim

            mstrPathSvrSqlSft = "http://" & mPswUsr & ":" & mPswSft & "@" & mSvr
            mstrUrl = "http://" & mPswUsr & ":" & mPswDoc & "@" & mSvr

            objStreamReader.Close()
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' bolError starts True and is cleared only when a license row is found. The lookup key is
    ''' modClaveLicencia followed by modLicPc, so both license files must be read first. cnnBDAut is
    ''' not opened here and must already be open.
    ''' </summary>
    Private Sub Leer_StatusActivo()
        bolError = True
        ' 1433 is the standard SQL Server port, and it is given in the "server,port" form.
        strSvrSqlCnx = mSvr & ",1433"

        Try
            strLic = "SELECT * FROM AutLicencias " + _
                                  "WHERE AutLicencias_Cve = " & _
                                  PreparaStr(modClaveLicencia & modLicPc)

            cmdLic = New SqlClient.SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader()
            If darLic.HasRows Then
                If darLic.Read Then
                    Try
                        ' The second column is read as a 16-bit integer. If it cannot be read that
                        ' way, the status falls back to "0", and the row still counts as found.
                        mSta = darLic.GetInt16(1).ToString
                    Catch ex As Exception
                        mSta = "0"
                    End Try
                    bolError = False
                End If
            End If

        Catch sErrors As Exception
        Finally
            cmdLic.Dispose()
            dapLic.Dispose()
            darLic.Close()
        End Try
    End Sub
End Class
End Namespace
