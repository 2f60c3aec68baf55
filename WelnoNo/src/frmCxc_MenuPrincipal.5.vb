' Loads a single parameter row from the accounts database into module-level settings, animates a
' logo rotation, tests and builds SQL Server connections, changes a SQL login password and cleans
' text values. Leer_Parametros reads the CxcPrm row keyed by strClave column by column, giving
' each setting its own fallback, so later code reads module variables instead of querying again.
' The connection tests share connection objects that are opened and then closed and disposed on
' every call, and they record results as '0' or '1' characters in mVecCnx. Define_conexion must
' run after claLic.Leer_servidor, because it builds both connection strings from modSvrSql and
' modPswSql.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form
    'Para parametros de la bd seg

    Private Sub Leer_Parametros()
        ' Reads at most one CxcPrm row by ordinal column position. bolExisteRegistro ends True
        ' only when a row was read and the outer Try did not fail. Outer errors are shown in a
        ' message box, and the Finally block releases the command, adapter, reader and connection
        ' either way.
        Try
            ' Reset first, so that a missing row or a failed query leaves False and not a value
            ' from an earlier call.
            bolExisteRegistro = False
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()

            'ACTUALIZAR LA VARIABLE GLOBAL CADA QUE INICIA EL PROGRAMA PARA TENER LOS DATOS ACTUALIZADOS
            strPrm = "SELECT * FROM CxcPrm WHERE CxcPrm_Cve = @Cve"
            cmdCxc = New SqlCommand(strPrm, cnnBDCxc)
            ' A Nothing strClave is sent as an empty string, not as a missing value.
            cmdCxc.Parameters.AddWithValue("@Cve", If(strClave, String.Empty))
            ' The adapter gets its own command with the same query and key, separate from the one
            ' that is executed.
            dapCxc.SelectCommand = New SqlCommand(strPrm, cnnBDCxc)
            dapCxc.SelectCommand.Parameters.AddWithValue("@Cve", If(strClave, String.Empty))

            darCxc = cmdCxc.ExecuteReader

            ' Only the first row is read. With no row, the module settings keep whatever values
            ' they held before this call.
            If darCxc.HasRows Then
                If darCxc.Read Then

                    'DEFINIENDO DESCRIPCIONES EN VARIABLES GLOBALES

                    Try
                        ' Each column has its own Try, so a NULL, a type mismatch or an ordinal
                        ' beyond the row only resets that one setting to its default and does not
                        ' abort the rest of the load.
                        modMesOpe = darCxc.GetString(1).Trim
                        ' Left-pads the month to two digits: "3 " trims to "3" and StrDup(1, "0")
                        ' makes "03", while "12" stays "12". A three-character value gives StrDup
                        ' a negative count, which throws, so the Catch sets "01".
                        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") + modMesOpe.Trim
                    Catch ex As Exception
                        modMesOpe = "01"
                    End Try

                    Try
                        modVecCxc = darCxc.GetString(2)
                    Catch ex As Exception
                        ' The fallback is a string of 100 '0' characters.
                        modVecCxc = StrDup(100, "0")
                    End Try

                    Try
                        modintDigDoc = darCxc.GetInt32(3)
                    Catch ex As Exception
                        modintDigDoc = 8
                    End Try

                    Try
                        modTca = darCxc.GetDecimal(4)
                    Catch ex As Exception
                        modTca = 1
                    End Try

                    Try
                        modstrGpo = darCxc.GetString(5)
                    Catch ex As Exception
                        modstrGpo = ""
                    End Try

                    Try
                        modstrSel = darCxc.GetString(6)
                    Catch ex As Exception
                        modstrSel = ""
                    End Try

                    Try
                        modintSigno = darCxc.GetInt32(7)
                    Catch ex As Exception
                        modintSigno = 0
                    End Try

                    Try
                        moddecImp = darCxc.GetDecimal(8)
                    Catch ex As Exception
                        moddecImp = 0
                    End Try

                    Try
                        modForEdoCta = darCxc.GetString(9)
                    Catch ex As Exception
                        modForEdoCta = "000"
                    End Try

                    Try
                        modBanco = darCxc.GetString(10)
                    Catch ex As Exception
                        modBanco = "01"
                    End Try

                    Try
                        modPolCar = darCxc.GetString(11)
                    Catch ex As Exception
                        modPolCar = "PF"
                    End Try

                    Try
                        modPolAbo = darCxc.GetString(12)
                    Catch ex As Exception
                        modPolAbo = "PI"
                    End Try

                    Try
                        modCtaIva = darCxc.GetString(13)
                    Catch ex As Exception
                        modCtaIva = ""
                    End Try

                    Try
                        modNomCtaIva = darCxc.GetString(14)
                    Catch ex As Exception
                        modNomCtaIva = ""
                    End Try

                    Try
                        modPiva = darCxc.GetDecimal(15)
                    Catch ex As Exception
                        modPiva = "0"
                    End Try


                    ' Columns 16 and 18 are not read, so the ordinals jump from 15 to 17 and then
                    ' to 19.
                    Try
                        modForRec = darCxc.GetString(17)
                    Catch ex As Exception
                        modForRec = "000"
                    End Try

                    Try
                        modCtaIva2 = darCxc.GetString(19).Trim
                    Catch ex As Exception
                        modCtaIva2 = ""
                    End Try
                    Try
                        modNomCtaIva2 = darCxc.GetString(20).Trim
                    Catch ex As Exception
                        modNomCtaIva2 = ""
                    End Try

                    Try
                        modClaveLicenciaAlt = darCxc.GetString(21).Trim
                    Catch ex As Exception
                        modClaveLicenciaAlt = ""
                    End Try
                    Try
                        modNumLoc = darCxc.GetString(22)
                    Catch ex As Exception
                        modNumLoc = ""
                    End Try
                    Try
                        modNomLoc = darCxc.GetString(23)
                    Catch ex As Exception
                        modNomLoc = ""
                    End Try
                    Try
                        modPathUrl = darCxc.GetString(24)
                    Catch ex As Exception
                        modPathUrl = ""
                    End Try
                    ' modUrl always ends equal to modPathUrl, including the empty fallback.
                    modUrl = modPathUrl
                    Try
                        modCtaAnt = darCxc.GetString(25).Trim
                    Catch ex As Exception
                        modCtaAnt = ""
                    End Try
                    Try
                        modNomCtaAnt = darCxc.GetString(26).Trim
                    Catch ex As Exception
                        modNomCtaAnt = ""
                    End Try
                    Try
                        ' Column 40 is read out of order, before columns 27 to 35.
                        mInstRfc = darCxc.GetString(40).Trim
                    Catch ex As Exception
                        mInstRfc = ""
                    End Try

                    Try
                        ' Columns 27 to 30 hold the mail server, key, security flag and port. All
                        ' four are kept as trimmed strings, and the fallbacks are a fixed host,
                        ' "", "0" and "587".
                        mSvrSmtp = darCxc.GetString(27).Trim
                    Catch ex As Exception
                        mSvrSmtp = "smtp.live.com"
                    End Try
                    Try
                        mCveSmtp = darCxc.GetString(28).Trim
                    Catch ex As Exception
                        mCveSmtp = ""
                    End Try
                    Try
                        mSegSmtp = darCxc.GetString(29).Trim
                    Catch ex As Exception
                        mSegSmtp = "0"
                    End Try
                    Try
                        mPtoSmtp = darCxc.GetString(30).Trim
                    Catch ex As Exception
                        mPtoSmtp = "587"
                    End Try

                    Try
                        mDeEmi = darCxc.GetString(31).Trim
                    Catch ex As Exception
                        mDeEmi = ""
                    End Try

                    Try
                        mPswEmi = darCxc.GetString(32).Trim
                    Catch ex As Exception
                        mPswEmi = ""
                    End Try

                    Try
                        mAsuEmi = darCxc.GetString(33).Trim
                    Catch ex As Exception
                        mAsuEmi = ""
                    End Try

                    Try
                        mMsgEmi = darCxc.GetString(34).Trim
                    Catch ex As Exception
                        mMsgEmi = ""
                    End Try

                    Try
                        mEmaGrl = darCxc.GetString(35).Trim
                    Catch ex As Exception
                        mEmaGrl = ""
                    End Try
                    Try
                        ' These four rates fall back to 16, 11, 0 and 0 when columns 36 to 39
                        ' can't be read, and columns 103 to 106 may override them below.
                        mIva0 = darCxc.GetDecimal(36)
                    Catch ex As Exception
                        mIva0 = 16
                    End Try
                    Try
                        mIva1 = darCxc.GetDecimal(37)
                    Catch ex As Exception
                        mIva1 = 11
                    End Try
                    Try
                        mIva2 = darCxc.GetDecimal(38)
                    Catch ex As Exception
                        mIva2 = 0
                    End Try
                    Try
                        mIva3 = darCxc.GetDecimal(39)
                    Catch ex As Exception
                        mIva3 = 0
                    End Try

                    ' Without columns 103-106 the rates read from columns 36-39 stay.
                    Try
                        mIva0 = darCxc.GetDecimal(103)
                    Catch ex As Exception
                    End Try
                    Try
                        mIva1 = darCxc.GetDecimal(104)
                    Catch ex As Exception
                    End Try
                    Try
                        mIva2 = darCxc.GetDecimal(105)
                    Catch ex As Exception
                    End Try
                    Try
                        mIva3 = darCxc.GetDecimal(106)
                    Catch ex As Exception
                    End Try

                    Try
                        ' The three integer codes fall back to 0, and the text in column 119 falls
                        ' back to "000".
                        mintRegFis = darCxc.GetInt32(116)
                    Catch ex As Exception
                        mintRegFis = 0
                    End Try
                    Try
                        mintForPag = darCxc.GetInt32(117)
                    Catch ex As Exception
                        mintForPag = 0
                    End Try
                    Try
                        mintMetPag = darCxc.GetInt32(118)
                    Catch ex As Exception
                        mintMetPag = 0
                    End Try
                    Try
                        mNumSuc = darCxc.GetString(119)
                    Catch ex As Exception
                        mNumSuc = "000"
                    End Try

                    ' Because each column catches its own errors, execution reaches this line
                    ' whenever a row was read, whatever the individual columns held.
                    bolExisteRegistro = True

                End If
            End If

        Catch ex As Exception
            ' Only failures outside the per-column blocks land here, such as opening the
            ' connection or running the query.
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCxc.Dispose()
            dapCxc.Dispose()
            ' The reader is closed before the connection it reads from is closed and disposed.
            If darCxc IsNot Nothing Then darCxc.Close()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    'TIMER
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each tick turns the logo one more degree. The counter is copied into strRota as text and
        ' parsed back into the angle below.
        strRota = intIr
        intIr += 1

        ' Get a new Bitmap with the original image.
        Dim original_bm As New Bitmap(PicLogoF.Image)

        ' Rotate it.
        Dim rotated_bm As Bitmap

        ' Make an array defining the image's corners.
        Dim wid As Single = original_bm.Width
        Dim hgt As Single = original_bm.Height
        ' Point holds integers, so the Single width and height are rounded when the corners are
        ' stored.
        Dim corners() As Point = {
            New Point(0, 0),
            New Point(wid, 0),
            New Point(0, hgt),
            New Point(wid, hgt)
        }

        ' Translate to center the corners at the origin.
        Dim cx As Single = wid / 2
        Dim cy As Single = hgt / 2
        Dim j As Long
        ' Centers the corners on the origin. For a 100x50 image they become (-50,-25), (50,-25),
        ' (-50,25) and (50,25).
        For j = 0 To 3
            corners(j).X -= cx
            corners(j).Y -= cy
        Next j

        ' Rotate.
        Dim angle As Single = CSng(Single.Parse(strRota) * Math.PI / 180.0)
        Dim sin_theta As Single = Math.Sin(angle)
        Dim cos_theta As Single = Math.Cos(angle)
        Dim X As Single
        Dim Y As Single
        For j = 0 To 3
            X = corners(j).X
            Y = corners(j).Y
            ' Rotates each corner about the origin. At 90 degrees, cos is about 0 and sin is about
            ' 1, so (50,-25) becomes (-25,-50). CInt rounds the result back to whole pixels.
            corners(j).X = CInt(X * cos_theta + Y * sin_theta)
            corners(j).Y = CInt(-X * sin_theta + Y * cos_theta)
        Next j

        ' Translate so X >= 0 and Y >= 0 for all corners.
        Dim xmin As Single = corners(0).X
        ' Finds the smallest X and Y so the next loop can shift every corner to non-negative
        ' coordinates. xmin and ymin themselves stay as found.
        Dim ymin As Single = corners(0).Y
        For j = 1 To 3
            If xmin > corners(j).X Then xmin = corners(j).X
            If ymin > corners(j).Y Then ymin = corners(j).Y
        Next j
        For j = 0 To 3
            corners(j).X -= xmin
            corners(j).Y -= ymin
        Next j

        ' Create an output Bitmap and Graphics object.
        rotated_bm = New Bitmap(
            CInt(-2 * xmin), CInt(-2 * ymin)
            )

        ' The new bitmap is -2*xmin by -2*ymin, which is the rotated bounding box, because the
        ' corners were centered before rotating. A 100x50 image gives 100x50 at 0 degrees and
        ' 50x100 at 90 degrees.
        Dim gr_rotated As Graphics = Graphics.FromImage(rotated_bm)

        ' Draw the result onto the output Bitmap.
        ReDim Preserve corners(2)
        ' This DrawImage overload takes three points, for the upper-left, upper-right and
        ' lower-left corners, which is why the array is cut to three elements first. The fourth
        ' corner is implied.
        gr_rotated.DrawImage(original_bm, corners)
        gr_rotated.Dispose()
        original_bm.Dispose()

        Dim old_image As Image = PicLogo.Image
        PicLogo.Image = rotated_bm
        ' The previous frame is disposed unless it is the PicLogoF source image, which each tick
        ' copies again.
        If old_image IsNot Nothing AndAlso old_image IsNot PicLogoF.Image Then old_image.Dispose()

        ' After a full turn the timer stops and the counter restarts at 1, so the next run again
        ' starts one degree past level.
        If intIr > 360 Then
            Timer1.Enabled = False
            intIr = 1
        End If

    End Sub

    'CONEXIONES
    Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        ' The test runs only when the connection isn't already open. It returns "" when the open
        ' succeeds or is skipped, and otherwise shows a message and returns the error text. The
        ' Finally block closes and disposes the connection even after a successful open.
        If cnnBDSEG.State <> ConnectionState.Open Then
            Try
                cnnBDSEG.ConnectionString = modstrCnnBDSEG
                cnnBDSEG.Open()
                Return ""

            Catch ex As Exception

                MessageBox.Show("No puede abrir la Base de Datos " & ControlChars.Cr & _
                cnnBDSEG.Database & ControlChars.Cr & _
                "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)


                Return ex.Message
            Finally
                cnnBDSEG.Close()
                cnnBDSEG.Dispose()

            End Try

        End If

        Return ""
    End Function

    Function PruebaConexion_BDOpe(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' Character 2 of mVecCnx records this test. The Mid statement sets it to "0" first and to
        ' "1" only after the open succeeds, so a skipped test leaves "0".
        Mid(mVecCnx, 2, 1) = "0"

        If cnnBDOpe.State <> ConnectionState.Open Then
            Try
                cnnBDOpe.ConnectionString = modstrcnnBDOpe
                cnnBDOpe.Open()

                Mid(mVecCnx, 2, 1) = "1"
                Return ""

            Catch ex As Exception

                MessageBox.Show("No puede abrir la Base de Datos " & ControlChars.Cr & _
                cnnBDOpe.Database & ControlChars.Cr & _
                "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)


                Return ex.Message
            Finally
                cnnBDOpe.Close()
                cnnBDOpe.Dispose()
            End Try

        End If

        Return ""
    End Function

    Function PruebaConexion_BDPdv(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' Character 1 of mVecCnx records this test. Unlike the other two tests, a failure here
        ' returns the message without showing a dialog.
        Mid(mVecCnx, 1, 1) = "0"

        If cnnBDPdv.State <> ConnectionState.Open Then
            Try
                cnnBDPdv.ConnectionString = modstrcnnBDPdv
                cnnBDPdv.Open()

                Mid(mVecCnx, 1, 1) = "1"
                Return ""

            Catch ex As Exception

                Return ex.Message
            Finally
                cnnBDPdv.Close()
                cnnBDPdv.Dispose()
            End Try

        End If

        Return ""
    End Function

    Private Sub Define_conexion()

        ' claLic.Leer_servidor is called before the strings are built from modSvrSql and
        ' modPswSql.
        claLic.Leer_servidor()
        modstrBDSEG = "BDSeg"
        ' POOLING=FALSE means each Open makes a new physical connection, and each Close really
        ' ends it.
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG & ";POOLING=FALSE"

        modstrBDOpe = "BDOpe"
        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

        Asigna_modCnx()
        ' Asigna_modCnx has to run first, because it sets strNomSvr, which panel 4 shows. Panel 5
        ' shows the server name.
        sbaPrincipal.Panels(4).Text = strNomSvr
        sbaPrincipal.Panels(5).Text = modSvrSql
    End Sub

    Private Sub Asigna_modCnx()
        ' Maps three modAccBD codes to modCnx values 0, 1 and 2 with matching labels. Any other
        ' code, including Nothing, falls back to 0 and "Local". mTipCnx always copies the chosen
        ' label.
        Select Case modAccBD
            Case "010010"
                modCnx = 0
                strNomSvr = "Local"
            Case "010110"
                modCnx = 1
                strNomSvr = "Red"
            Case "011010"
                modCnx = 2
                strNomSvr = "Internet"
            Case Else
                modCnx = 0
                strNomSvr = "Local"
        End Select
        mTipCnx = strNomSvr
    End Sub

    Private Sub Modifica_LicSvr()

        claLic.Leer_servidor()


        ' After the server data is read, modPswSql is replaced by modPswSqlNew, so connection
        ' strings built afterwards use the new password.
        modPswSql = modPswSqlNew


    End Sub

    Private Sub Crear_carpeta()
        ' CreateDirectory also creates missing parent folders, so the second call builds both
        ' levels. Nothing is done when a folder already exists.
        If Not System.IO.Directory.Exists("c:\Prueba") Then ' Check if folder already exists
            System.IO.Directory.CreateDirectory("c:\Prueba") ' Create the folder
        End If

        ' This creates a folder and any underlying directories if necessary.
        If Not System.IO.Directory.Exists("c:\Prueba2\SubPrueba") Then
            System.IO.Directory.CreateDirectory("c:\Prueba2\SubPrueba")
        End If

    End Sub

    'Modificacmiento de password en sql.- cambio
    Private Sub ModificaPasswordSql()
        ' This method connects with strcnnBDOpe, not modstrcnnBDOpe, and runs sp_password with the
        ' old password, the new password and the login.
        Try
            cnnBDOpe.ConnectionString = strcnnBDOpe
            cnnBDOpe.Open()

            ' The passwords and the login go in as parameters, not in the SQL text, and a Nothing
            ' value is sent as an empty string.
            strParametros = "EXEC sp_password @Old, @New, @Login"
            cmdParametros = New SqlCommand(strParametros, cnnBDOpe)
            cmdParametros.Parameters.AddWithValue("@Old", If(modPswSql, String.Empty))
            cmdParametros.Parameters.AddWithValue("@New", If(modPswSqlNew, String.Empty))
            cmdParametros.Parameters.AddWithValue("@Login", If(modSa, String.Empty))
            dapParametros.UpdateCommand = New SqlCommand(strParametros, cnnBDOpe)
            ' Any failure ends in the Catch, which shows the error. This method does not change
            ' modPswSql either way.
            cmdParametros.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The adapter, command and connection are released whether or not the procedure
            ' succeeded.
            dapParametros.Dispose()
            cmdParametros.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub
    'Funciones
    Private Function EliminaComillas(ByVal strValor As String) As String
        ' Blank or all-space input returns the text "NULL". Any other input loses every single
        ' quote and is trimmed, so " a'b " becomes "ab".
        If strValor.Trim = "" Then
            EliminaComillas = "NULL"
        Else
            EliminaComillas = Replace(strValor, "'", "").Trim
        End If
    End Function
End Class 'frmCxc_MenuPrincipal
End Namespace
