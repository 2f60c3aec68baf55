Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

#Region " Rutinas "

    ''' <summary>
    ''' Probes the accounting database once and sets the module-wide flags staCnx, modIntCnx,
    ''' mIntCnt and modStaCnx, which the rest of the screen checks before it touches that database.
    ''' The label colors and tooltips only show the same result.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        'Verifica la conexión a la BD de Contabilidad
        Try
            ' The connection string is assigned again before every Open, here and in the reader
            ' routines, because each routine disposes the shared cnnBDCnt in its Finally block.
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            ' "1" means the Open succeeded. The connection is not kept; Finally closes it right
            ' after.
            staCnx = "1"
        Catch ex As Exception
            ' Every exception is handled the same way and treated as no connection, whether it
            ' comes from a bad string, an unreachable server or a refused login.
            staCnx = "0"
        Finally
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try

        ' Exactly one of the two branches runs. The flags therefore always end as a matching pair:
        ' 0 and 0 with red labels, or 1 and 1 with blue and green labels.
        If staCnx = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada.  " & vbCr & modstrBDCnt)
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Activada.  " & vbCr & modstrBDCnt)
            modIntCnx = 1
            mIntCnt = 1
            lblBDCnt.ForeColor = Color.Green
        End If

        ' Position 1 of the options vector can override a working connection. Grabar_parametros
        ' writes that position from chkIntCnt. When it holds "0", the interface is shown as
        ' manually disabled even though Open succeeded. This check must come after the probe so
        ' that it wins.
        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            ToolTip1.SetToolTip(PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " & vbCr & modstrBDCnt)
            ' staCnx is forced to "0" so that modStaCnx below reflects the manual switch and not
            ' only the probe result.
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        End If
        ' Published last, after both the probe and the manual override have been applied.
        modStaCnx = staCnx
    End Sub

    ''' <summary>
    ''' Sets mintCnxCxc to 1 only when the receivables database opens, and to 0 on any exception. No
    ''' message is shown and nothing on screen changes.
    ''' </summary>
    Private Sub Conexion_a_Cxc()
        'Verifica la conexión a la BD de Cuentas por Cobrar
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            mintCnxCxc = 1
        Catch ex As Exception
            mintCnxCxc = 0
        Finally
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    'Catálogo de localizaciones (CxcLoc)
    Private Sub Consultar_Locs()
        ' Loads the whole CxcLoc table into dasLoc and exposes it as datLoc and as the view
        ' davLoc. Verifica_botones and Grabar_parametros read davLoc, so this must run before
        ' them. On failure the error is shown and davLoc keeps whatever it held before, or Nothing
        ' if it was never loaded.
        Try
            cnnBDCxcLoc.ConnectionString = modstrcnnBDCxc
            cnnBDCxcLoc.Open()
            strLoc = "SELECT * FROM CxcLoc"
            dapLoc.SelectCommand = New SqlCommand(strLoc, cnnBDCxcLoc)
            dasLoc = New DataSet
            dapLoc.Fill(dasLoc, "tblLoc")
            datLoc = dasLoc.Tables("tblLoc")
            davLoc = dasLoc.Tables("tblLoc").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The filled DataSet is disconnected, so davLoc and datLoc stay usable after the
            ' adapter and the connection are disposed.
            dapLoc.Dispose()
            cnnBDCxcLoc.Close()
            cnnBDCxcLoc.Dispose()
        End Try
    End Sub

    'Botones de localización: consultar si hay localizaciones; borrar y transferir si hay una asignada
    Private Sub Verifica_botones()
        ' Depends on davLoc from Consultar_Locs. The localization button needs at least one row in
        ' the catalog.
        If davLoc.Count > 0 Then
            btnLoc.Enabled = True
        Else
            btnLoc.Enabled = False
        End If
        ' Borrar and Transferir act on the assigned localization, so they are enabled only when
        ' lblNumLoc holds a non-blank number. Because of Trim, text made only of spaces counts as
        ' empty.
        If lblNumLoc.Text.Trim = "" Then
            BorrarToolStripButton.Enabled = False
            TransferirToolStripButton.Enabled = False
        Else
            BorrarToolStripButton.Enabled = True
            TransferirToolStripButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets bolExisteBan to True only when a ChpBan row whose number equals txtBan.Text is found
    ''' and read. The flag is reset first, so a failed query or an unknown bank leaves it False.
    ''' </summary>
    Private Sub Leer_Banco()
        Try
            bolExisteBan = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strBan = "SELECT * FROM ChpBan WHERE ChpBan_Num = @Num"
            cmdBan = New SqlCommand(strBan, cnnBDCnt)
            ' Concatenating "" turns a Nothing Text into an empty string, so the parameter never
            ' receives a null value. The same idiom is used for the string parameters further
            ' down.
            cmdBan.Parameters.AddWithValue("@Num", txtBan.Text & "")
            darBan = cmdBan.ExecuteReader
            If darBan.HasRows Then
                If darBan.Read Then
                    bolExisteBan = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdBan.Dispose()
            If Not darBan Is Nothing Then darBan.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    'Tipo de póliza strTipoPol: nombre en strNomTipoPol
    Private Sub Leer_TipPol()
        ' Looks up the policy type held in strTipoPol, which the caller must set. It returns
        ' bolExisteTipPol and the type's name from the second column in strNomTipoPol. Both are
        ' reset first, so a miss leaves False and an empty name.
        Try
            bolExisteTipPol = False
            strNomTipoPol = ""
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strTipPol = "SELECT * FROM vwTipPol WHERE aCve = @Cve"
            cmdTipPol = New SqlCommand(strTipPol, cnnBDCnt)
            cmdTipPol.Parameters.AddWithValue("@Cve", strTipoPol & "")
            darTipPol = cmdTipPol.ExecuteReader
            If darTipPol.HasRows Then
                If darTipPol.Read Then
                    ' The inner Try keeps a null or non-text name from cancelling the match. The
                    ' type still counts as existing, only with an empty name.
                    Try
                        strNomTipoPol = darTipPol.GetString(1).Trim
                    Catch ex As Exception
                        strNomTipoPol = ""
                    End Try
                    bolExisteTipPol = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdTipPol.Dispose()
            If Not darTipPol Is Nothing Then darTipPol.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the account in strCtaContab from CntCat; the key must already be in spaced form such
    ''' as "1105 0001". The results are bolExisteCnt and strDesc, the trimmed second column.
    ''' Verifica_Cuenta calls this several times in a row, and only the last call's results survive.
    ''' </summary>
    Private Sub Leer_CtaContab()
        ' Cleared before the Try so that, on a miss or an error, callers build their messages with
        ' an empty description rather than the previous account's.
        strDesc = ""
        Try
            bolExisteCnt = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = @Cta"
            cmdCuenta = New SqlCommand(strCuenta, cnnBDCnt)
            cmdCuenta.Parameters.AddWithValue("@Cta", strCtaContab & "")
            dapCuenta.SelectCommand = New SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader()
            If darCuenta.HasRows Then
                If darCuenta.Read Then
                    strDesc = (darCuenta.GetString(1)).Trim
                    bolExisteCnt = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCuenta.Dispose()
            dapCuenta.Dispose()
            If Not darCuenta Is Nothing Then darCuenta.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether strCtaContab has accounts one level below it, using the query text in
    ''' strNivInf, which the caller must set first. A single returned row is enough to set
    ''' bolExisteNivInf.
    ''' </summary>
    Private Sub Leer_NivelInf()
        Try
            bolExisteNivInf = False
            ' Uses its own connection object, cnnBDCnt2, separate from the cnnBDCnt used by
            ' Leer_CtaContab.
            cnnBDCnt2.ConnectionString = modstrcnnBDCnt
            cnnBDCnt2.Open()
            cmdNivInf = New SqlCommand(strNivInf, cnnBDCnt2)
            cmdNivInf.Parameters.AddWithValue("@Cta", strCtaContab & "")
            dapNivInf.SelectCommand = New SqlCommand(strNivInf, cnnBDCnt2)
            darNivInf = cmdNivInf.ExecuteReader()
            If darNivInf.HasRows Then bolExisteNivInf = True
        Catch ex As Exception
            ' On an error the account is treated as having subaccounts, so the caller rejects it
            ' instead of accepting an account that was never checked.
            bolExisteNivInf = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNivInf.Dispose()
            dapNivInf.Dispose()
            If Not darNivInf Is Nothing Then darNivInf.Close()
            cnnBDCnt2.Close()
            cnnBDCnt2.Dispose()
        End Try
    End Sub

    Private Sub Leer_NomCta()
        Try
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()
            cmdNomCta = New SqlCommand(strNomCta, cnnBDCntNomCta)
            cmdNomCta.Parameters.AddWithValue("@Cta", strCtaContab & "")
            ' strCtaM123 is not reset before this call, so when the command throws it keeps the
            ' value from the previous lookup.
            strCtaM123 = cmdNomCta.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub

    'Graba los parámetros de la pantalla en CxcPrm (las columnas que leen Leer_Parametros y el inicio)
    Private Sub Grabar_parametros()
        ' Copies the whole screen into the module variables first, then writes them all to CxcPrm
        ' in one UPDATE. The rest of the program therefore sees the new values even when the
        ' UPDATE fails.
        Dim strVec As String
        'Vector de opciones: posiciones 1 a 32 de la pantalla; la 22 y de la 33 en adelante se conservan
        strVec = Mid(strVecSeg & StrDup(100, "0"), 1, 100)
        ' Mid used as a statement replaces characters in place without changing the length, so the
        ' vector stays 100 characters long. Each position becomes "1" or "0" from one checkbox.
        Mid(strVec, 1, 1) = IIf(chkIntCnt.Checked, "1", "0")
        Mid(strVec, 2, 1) = IIf(chkExhEdoCta.Checked, "1", "0")
        ' Only rad1 is stored, so the vector records whether that option button is selected, not
        ' which of the others is.
        Mid(strVec, 3, 1) = IIf(rad1.Checked, "1", "0")
        Mid(strVec, 4, 1) = IIf(chkExhRec.Checked, "1", "0")
        Mid(strVec, 5, 1) = IIf(chkBorPol.Checked, "1", "0")
        Mid(strVec, 6, 1) = IIf(chkCancPol.Checked, "1", "0")
        Mid(strVec, 7, 1) = IIf(chkNoBorDocPag.Checked, "1", "0")
        Mid(strVec, 8, 1) = IIf(chkAplIva.Checked, "1", "0")
        Mid(strVec, 9, 1) = IIf(chkPagCom.Checked, "1", "0")
        Mid(strVec, 10, 1) = IIf(chkImpPol.Checked, "1", "0")
        Mid(strVec, 11, 1) = IIf(chkImpRec.Checked, "1", "0")
        Mid(strVec, 12, 1) = IIf(chkPagMay.Checked, "1", "0")
        Mid(strVec, 13, 1) = IIf(chkPagMul.Checked, "1", "0")
        Mid(strVec, 14, 1) = IIf(chkLey.Checked, "1", "0")
        Mid(strVec, 15, 1) = IIf(chkNoNom.Checked, "1", "0")
        Mid(strVec, 16, 1) = IIf(chkSolNum.Checked, "1", "0")
        Mid(strVec, 17, 1) = IIf(chkNoCalc.Checked, "1", "0")
        Mid(strVec, 18, 1) = IIf(chkNoCnt.Checked, "1", "0")
        Mid(strVec, 19, 1) = IIf(chkUnaPol.Checked, "1", "0")
        Mid(strVec, 20, 1) = IIf(chkJr.Checked, "1", "0")
        Mid(strVec, 21, 1) = IIf(chkRegTod.Checked, "1", "0")
        Mid(strVec, 23, 1) = IIf(chkHabAnt.Checked, "1", "0")
        Mid(strVec, 24, 1) = IIf(chkHabCapIva.Checked, "1", "0")
        Mid(strVec, 25, 1) = IIf(chkNoValFolFis.Checked, "1", "0")
        Mid(strVec, 26, 1) = IIf(chkEmaZon.Checked, "1", "0")
        Mid(strVec, 27, 1) = IIf(chkNoTotEdoCta.Checked, "1", "0")
        Mid(strVec, 28, 1) = IIf(chkNoMov.Checked, "1", "0")
        Mid(strVec, 29, 1) = IIf(chkHabRec.Checked, "1", "0")
        Mid(strVec, 30, 1) = IIf(chkEsp.Checked, "1", "0")
        Mid(strVec, 31, 1) = IIf(chkActNom.Checked, "1", "0")
        Mid(strVec, 32, 1) = IIf(chkFiltro.Checked, "1", "0")
        ' Conexion_a_Contabilidad checks position 1 of modVecCxc for the manual switch.
        modVecCxc = strVec

        ' Val reads the leading number and ignores the rest: "3a" gives 3, and "" gives 0.
        modintDigDoc = Val(txtDig.Text)
        Try
            ' The implicit conversion from String to Decimal throws on text such as "abc" or an
            ' empty box. The Catch turns that into 0, so a bad field saves zero instead of
            ' stopping the save. The amount and VAT fields below follow the same pattern.
            decTca = txtTca.Text
        Catch ex As Exception
            decTca = 0
        End Try
        modTca = decTca
        modstrGpo = txtGpo.Text
        modstrSel = txtSel.Text
        ' The sign is stored as the combo box's index, which is -1 when nothing is selected.
        modintSigno = cmbSigno.SelectedIndex
        Try
            moddecImp = txtImp.Text
        Catch ex As Exception
            moddecImp = 0
        End Try
        modForEdoCta = txtForFac.Text
        modBanco = txtBan.Text
        modPolCar = txtPolCar.Text
        modPolAbo = txtPolAbo.Text
        ' Agregar_espacios leaves the spaced key in strCtaContab, and the next line reads it, so
        ' this call must come first. Example: the segments "1105", "0001" and "0003" join into
        ' "110500010003", which becomes "1105 0001 0003". A joined length other than 1 to 4, 8, 12
        ' or 16, such as a half-typed segment, leaves strCtaContab empty.
        Call Agregar_espacios((txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim).Trim)
        modCtaIva = strCtaContab
        ' The saved name is whatever the label currently shows, not the result of a fresh lookup.
        modNomCtaIva = lblDesc.Text
        Try
            decIva = txtIva.Text
        Catch ex As Exception
            decIva = 0
        End Try
        modPiva = decIva
        modForRec = txtRec.Text
        ' Same rebuilding for the second VAT account. It overwrites strCtaContab, so modCtaIva
        ' must already have been copied above.
        Call Agregar_espacios((txtCc1x.Text.Trim & txtCc2x.Text.Trim & txtCc3x.Text.Trim & txtCc4x.Text.Trim).Trim)
        modCtaIva2 = strCtaContab
        modNomCtaIva2 = lblDescX.Text
        modClaveLicenciaAlt = txtLicAlt.Text.Trim
        modNumLoc = lblNumLoc.Text
        modNomLoc = lblNombreLoc.Text
        'La dirección es la de la localización asignada
        If modNumLoc.Trim = "" Then modPathUrl = ""
        ' Linear search of the catalog view by key. If the same key appears more than once, the
        ' last match wins.
        For intI = 0 To davLoc.Count - 1
            If davLoc(intI)("CxcLoc_Cve").ToString.Trim = modNumLoc.Trim Then
                modPathUrl = davLoc(intI)("CxcLoc_Url").ToString.Trim
            End If
        Next
        modUrl = modPathUrl
        ' The advances account is read from strCtaContab right after this call, the same way as
        ' the two VAT accounts.
        Call Agregar_espaciosy()
        modCtaAnt = strCtaContab
        modNomCtaAnt = lblDesY.Text
        mInstRfc = txtInstRfc.Text.Trim

        ' Updates the single parameters row identified by strClavePrm. If no row has that key, the
        ' command changes nothing and raises no error.
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strPrm = "UPDATE CxcPrm SET CxcPrm_MesOpe = @MesOpe, CxcPrm_Vec = @Vec, CxcPrm_DigDoc = @DigDoc, " & _
                     "CxcPrm_Tca = @Tca, CxcPrm_Gpo = @Gpo, CxcPrm_Sel = @Sel, CxcPrm_Signo = @Signo, CxcPrm_Imp = @Imp, " & _
                     "CxcPrm_ForEdoCta = @ForEdoCta, CxcPrm_Ban = @Ban, CxcPrm_PolCar = @PolCar, CxcPrm_PolAbo = @PolAbo, " & _
                     "CxcPrm_CtaIva = @CtaIva, CxcPrm_NomCtaIva = @NomCtaIva, CxcPrm_Piva = @Piva, CxcPrm_ForRec = @ForRec, " & _
                     "CxcPrm_CtaIva2 = @CtaIva2, CxcPrm_NomCtaIva2 = @NomCtaIva2, CxcPrm_Alt = @Alt, CxcPrm_Loc = @Loc, " & _
                     "CxcPrm_NomLoc = @NomLoc, CxcPrm_Url = @Url, CxcPrm_CtaAnt = @CtaAnt, CxcPrm_NomCtaAnt = @NomCtaAnt, " & _
                     "CxcPrm_InstRfc = @InstRfc WHERE CxcPrm_Cve = @Cve"
            cmdDatos = New SqlCommand(strPrm, cnnBDCxc)
            cmdDatos.Parameters.AddWithValue("@MesOpe", modMesOpe & "")
            cmdDatos.Parameters.AddWithValue("@Vec", modVecCxc)
            cmdDatos.Parameters.AddWithValue("@DigDoc", modintDigDoc)
            cmdDatos.Parameters.AddWithValue("@Tca", modTca)
            cmdDatos.Parameters.AddWithValue("@Gpo", modstrGpo & "")
            cmdDatos.Parameters.AddWithValue("@Sel", modstrSel & "")
            cmdDatos.Parameters.AddWithValue("@Signo", modintSigno)
            cmdDatos.Parameters.AddWithValue("@Imp", moddecImp)
            cmdDatos.Parameters.AddWithValue("@ForEdoCta", modForEdoCta & "")
            cmdDatos.Parameters.AddWithValue("@Ban", modBanco & "")
            cmdDatos.Parameters.AddWithValue("@PolCar", modPolCar & "")
            cmdDatos.Parameters.AddWithValue("@PolAbo", modPolAbo & "")
            cmdDatos.Parameters.AddWithValue("@CtaIva", modCtaIva & "")
            cmdDatos.Parameters.AddWithValue("@NomCtaIva", modNomCtaIva & "")
            cmdDatos.Parameters.AddWithValue("@Piva", modPiva)
            cmdDatos.Parameters.AddWithValue("@ForRec", modForRec & "")
            cmdDatos.Parameters.AddWithValue("@CtaIva2", modCtaIva2 & "")
            cmdDatos.Parameters.AddWithValue("@NomCtaIva2", modNomCtaIva2 & "")
            cmdDatos.Parameters.AddWithValue("@Alt", modClaveLicenciaAlt & "")
            cmdDatos.Parameters.AddWithValue("@Loc", modNumLoc & "")
            cmdDatos.Parameters.AddWithValue("@NomLoc", modNomLoc & "")
            cmdDatos.Parameters.AddWithValue("@Url", modPathUrl & "")
            cmdDatos.Parameters.AddWithValue("@CtaAnt", modCtaAnt & "")
            cmdDatos.Parameters.AddWithValue("@NomCtaAnt", modNomCtaAnt & "")
            cmdDatos.Parameters.AddWithValue("@InstRfc", mInstRfc & "")
            ' strClavePrm is passed without the "" idiom, so it must be set before saving.
            cmdDatos.Parameters.AddWithValue("@Cve", strClavePrm)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            ' Err.Number and Err.Description give the Visual Basic view of the same exception that
            ' is caught in ex.
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a SQL literal from text. Blank or whitespace input gives the word NULL. Otherwise
    ''' single quotes are doubled and the trimmed value is wrapped in quotes, so " d'Or " becomes
    ''' 'd''Or'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function

#End Region

#Region " Eventos "
    'Borrar o cancelar la póliza: una u otra
    Private Sub chkBorPol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBorPol.CheckedChanged
        ' Checking one box clears the other. Clearing it raises the other box's handler, which
        ' does nothing because Checked is False, so the two handlers do not loop. Unchecking a box
        ' leaves both off, which is allowed.
        If chkBorPol.Checked = True Then chkCancPol.Checked = False
    End Sub

    Private Sub chkCancPol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCancPol.CheckedChanged
        If chkCancPol.Checked = True Then chkBorPol.Checked = False
    End Sub
#End Region

#Region " Cuenta de iva "
    ''' <summary>
    ''' Fires on every keystroke but acts only once the segment is full, then looks up the major
    ''' account name and shows it in lblDesc. An empty name counts as missing, because Visual Basic
    ''' treats Nothing and "" as equal when comparing strings.
    ''' </summary>
    Private Sub txtCc1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        If Len(txtCc1.Text) = txtCc1.MaxLength Then
            Call Exhibe_Mayor()
            If strCtaM123 <> Nothing Then
                txtCc2.Focus()
            Else
                ' strCtaContab holds the key that Exhibe_NomCta just looked up, so the message
                ' shows the typed major account.
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1.SelectAll()
                txtCc1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter or Down moves on only from a complete 4-digit major account; otherwise focus stays
    ''' here.
    ''' </summary>
    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress
        ' Enter, Tab and Escape are swallowed so they produce no character or beep. Digits and
        ' other control keys such as Backspace pass through, and every other key is rejected.
        ' KeyDown still sees Enter for navigation.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The subaccount lookup joins the first two segments with a space. On a miss the segment is
    ''' cleared, which fires this handler again with empty text, and that does nothing.
    ''' </summary>
    Private Sub txtCc2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.TextChanged
        If Len(txtCc2.Text) = txtCc2.MaxLength Then
            Call Exhibe_Sub1()
            If strCtaM123 <> Nothing Then
                txtCc3.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2.Text = ""
                txtCc2.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' With an empty segment, a major account alone is rejected; its description is read
            ' only for the message. With 1 to 3 characters the segment is zero-padded on the left.
            ' A full segment just moves on.
            Select Case Len(txtCc2.Text)
                Case 0
                    strCtaContab = txtCc1.Text
                    Call Leer_CtaContab()
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & "La cuenta " & txtCc1.Text & " " & strDesc & Chr(13) & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc2.Focus()
                Case 1, 2, 3
                    ' Padding is fixed at 4 characters, so "7" becomes "0007". The new text
                    ' reaches MaxLength and triggers the lookup in txtCc2_TextChanged.
                    txtCc2.Text = StrDup((4 - Len(txtCc2.Text)), "0") & txtCc2.Text
                Case txtCc2.MaxLength
                    txtCc3.Focus()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Going back is handled on KeyUp: Up or Escape returns to the previous segment.
    ''' </summary>
    Private Sub txtCc2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1.Focus()
        End If
    End Sub
    Private Sub txtCc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Stops a subaccount from being typed before the major account by sending focus back to the
    ''' first segment while it is empty.
    ''' </summary>
    Private Sub txtCc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.GotFocus
        If Len(txtCc1.Text) = 0 Then txtCc1.Focus()
    End Sub
    ''' <summary>
    ''' Third-level name lookup. On a miss only this segment is cleared, and the first two levels
    ''' are kept.
    ''' </summary>
    Private Sub txtCc3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.TextChanged
        If Len(txtCc3.Text) = txtCc3.MaxLength Then
            Call Exhibe_Sub2()
            If strCtaM123 <> Nothing Then
                txtCc4.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc3.Text = ""
                txtCc3.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on an empty third segment means a two-level account is being accepted. If the account
    ''' has children, focus stays here. If the account does not exist, the second segment is cleared
    ''' so it can be retyped. If neither, no message is shown and focus stays where it is.
    ''' </summary>
    Private Sub txtCc3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc3.Text)
                Case 0
                    ' Verifica_Cc sets bolExisteNivInf, bolExisteCnt, strCtaContab and strDesc,
                    ' and the lines below read all of them.
                    Call Verifica_Cc()
                    If bolExisteNivInf = True Then
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                   "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc3.Focus()
                    ElseIf bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc2.Text = ""
                        txtCc2.Focus()
                    End If
                Case 1, 2, 3
                    txtCc3.Text = StrDup((4 - Len(txtCc3.Text)), "0") & txtCc3.Text
                Case txtCc3.MaxLength
                    txtCc4.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2.Focus()
        End If
    End Sub
    Private Sub txtCc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends focus back to the first empty earlier segment, so the segments are always filled in
    ''' order.
    ''' </summary>
    Private Sub txtCc3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.GotFocus
        If Len(txtCc2.Text) = 0 Then
            If Len(txtCc1.Text) = 0 Then
                txtCc1.Focus()
            Else
                txtCc2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The last segment only loads the name into strDesc. Focus is not moved because there is no
    ''' further segment.
    ''' </summary>
    Private Sub txtCc4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.TextChanged
        If Len(txtCc4.Text) = txtCc4.MaxLength Then
            Call Exhibe_Sub3()
            If strCtaM123 <> Nothing Then
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc4.Text = ""
                txtCc4.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rules as txtCc3_KeyDown, applied to a three-level account.
    ''' </summary>
    Private Sub txtCc4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc4.Text)
                Case 0
                    Call Verifica_Cc()
                    If bolExisteNivInf = True Then
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                   "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Focus()
                    ElseIf bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Text = ""
                        txtCc4.Focus()
                    End If
                Case 1, 2, 3
                    txtCc4.Text = StrDup((4 - Len(txtCc4.Text)), "0") & txtCc4.Text
                Case txtCc4.MaxLength
                    ' A full four-level account is verified with no message, because
                    ' Verifica_Cuenta treats 16 digits as the last level. Only the flags and
                    ' strDesc are updated.
                    Call Verifica_Cc()
            End Select
        End If
    End Sub
    Private Sub txtCc4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3.Focus()
        End If
    End Sub
    Private Sub txtCc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Walks back through the earlier segments to the first empty one.
    ''' </summary>
    Private Sub txtCc4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.GotFocus
        If Len(txtCc3.Text) = 0 Then
            If Len(txtCc2.Text) = 0 Then
                If Len(txtCc1.Text) = 0 Then
                    txtCc1.Focus()
                Else
                    txtCc2.Focus()
                End If
            Else
                txtCc3.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins the four trimmed VAT segments, so "1105", "0001" and two empty segments give
    ''' "11050001".
    ''' </summary>
    Private Sub Verifica_Cc()
        Verifica_Cuenta(txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim, txtCc1)
    End Sub
    ''' <summary>
    ''' Valida la cuenta de cuatro segmentos: sus cuentas superiores, que no tenga subcuentas y que exista.
    ''' Sin cuenta regresa el foco al primer segmento. La usan la cuenta de iva y la de iva 2.
    ''' </summary>
    Private Sub Verifica_Cuenta(ByVal strCve As String, ByVal txtPrimero As TextBox)
        ' The key is stripped of outer blanks. An empty key only moves focus to the first segment
        ' and leaves all flags as they were.
        strClave = strCve.Trim
        If Len(strClave) <> 0 Then
            Call Agregar_espacios(strClave)
            ' Defaulting to True means any length other than 8, 12 or 16, including a bare 4-digit
            ' major account, is reported as having subaccounts, which blocks it.
            bolExisteNivInf = True
            Select Case Len(strClave)
                ' Two segments, for example "11050001". Agregar_espacios turns it into "1105
                ' 0001", then the major account "1105" is read. strNivInf then looks for
                ' 14-character keys whose first 9 characters are "1105 0001", which are the
                ' third-level children.
                Case 8
                    strCtaContabAnt = strCtaContab
                    ' strCtaContab is switched to the parent key and restored after each read,
                    ' because Leer_CtaContab and Leer_NivelInf both take their key from it.
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = @Cta AND LEN(CntCat_Clave) = 14"
                    Call Leer_NivelInf()
                ' Three segments. The major account and the first subaccount are read; the
                ' subaccount key is positions 1 to 4 and 6 to 9 of the spaced key. Children are
                ' 19-character keys that share the first 14 characters.
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = @Cta AND LEN(CntCat_Clave) = 19"
                    Call Leer_NivelInf()
                ' Four segments are the deepest level, so no child query runs. bolExisteNivInf is
                ' set False directly after the three parent accounts are read.
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    bolExisteNivInf = False
            End Select
            ' The final read of the full spaced key. This call alone decides the bolExisteCnt and
            ' strDesc the caller sees, overwriting the results of the parent reads.
            Call Leer_CtaContab()
        Else
            txtPrimero.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Inserts a space after every 4 characters and leaves the result in strCtaContab. For example,
    ''' 8 digits "11050001" become "1105 0001" (9 characters). Likewise 12 digits become 14
    ''' characters and 16 digits become 19, matching the CntCat key lengths the queries use. A key
    ''' of 1 to 4 characters is taken as is. Any other length, such as 6 or 10, leaves strCtaContab
    ''' empty.
    ''' </summary>
    Private Sub Agregar_espacios(ByVal strCve As String)
        ' strClave is shared with Verifica_Cuenta, which already holds the same value in it when
        ' it calls this routine.
        strClave = strCve
        strCtaContab = ""
        Select Case Len(strClave)
            Case 1, 2, 3, 4
                strCtaContab = Mid(strClave, 1, 4)
            Case 8
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4)
            Case 12
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " & Mid(strClave, 9, 4)
            Case 16
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " & Mid(strClave, 9, 4) & " " & Mid(strClave, 13, 4)
        End Select
    End Sub
    ''' <summary>
    ''' The catalog dialog fills modClaveCnt, which stays empty when nothing is chosen. The spaced
    ''' key is split at positions 1, 6, 11 and 16 to skip the separators, so "1105 0001 0003" fills
    ''' three boxes and leaves the fourth empty.
    ''' </summary>
    Private Sub mnuConCatCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConCatCta.Click
        Try
            Dim frmCC As New frmCxc_CatCtaDesMay
            frmCC.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1.Focus()
                Exit Sub
            Else
                ' Setting each Text fires that box's TextChanged handler, which can run lookups
                ' and move focus while this handler is still running.
                txtCc1.Text = Mid(modClaveCnt, 1, 4)
                txtCc2.Text = Mid(modClaveCnt, 6, 4)
                txtCc3.Text = Mid(modClaveCnt, 11, 4)
                txtCc4.Text = Mid(modClaveCnt, 16, 4)
                lblDesc.Text = ""
                ' The chosen key is saved in strCtaContabX because Verifica_Cc rewrites
                ' strCtaContab. It is restored afterwards so the Select below measures the catalog
                ' key.
                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Call Verifica_Cc()
                strCtaContab = strCtaContabX
                ' Lengths 4, 9, 14 and 19 are the spaced keys for one to four levels. Each Exhibe
                ' routine writes lblDesc in turn, so the label ends with the name of the deepest
                ' level.
                Select Case Len(strCtaContab)
                    Case 4
                        Call Exhibe_Mayor()
                    Case 9
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                    Case 14
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                        Call Exhibe_Sub2()
                    Case 19
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                        Call Exhibe_Sub2()
                        Call Exhibe_Sub3()
                    Case Else
                        strCtaM123 = ""
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>Muestra en lbl el nombre de la cuenta strCta que da el procedimiento strSp de su nivel.</summary>
    Private Sub Exhibe_NomCta(ByVal strCta As String, ByVal strSp As String, ByVal lbl As Label)
        ' Sets strCtaContab as a side effect, and the calling handlers then use that value in
        ' their error messages.
        strCtaContab = strCta
        ' The procedure name comes from the fixed strings in the Exhibe_ callers. The account is
        ' passed as the @Cta parameter.
        strNomCta = "EXEC " & strSp & " @Cta"
        Call Leer_NomCta()
        ' A result of Nothing and an empty name both clear the label.
        If strCtaM123 <> Nothing Then
            lbl.Text = strCtaM123.Trim
        Else
            lbl.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Mayor()
        ' Each level has its own stored procedure and joins the segments with single spaces,
        ' matching the spaced key form.
        Exhibe_NomCta(txtCc1.Text, "sp_NomMayor", lblDesc)
    End Sub
    Private Sub Exhibe_Sub1()
        Exhibe_NomCta(txtCc1.Text & " " & txtCc2.Text, "sp_NomSub", lblDesc)
    End Sub
    Private Sub Exhibe_Sub2()
        Exhibe_NomCta(txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text, "sp_NomSubSub", lblDesc)
    End Sub
    Private Sub Exhibe_Sub3()
        Exhibe_NomCta(txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text, "sp_NomSubSubSub", lblDesc)
    End Sub
#End Region

#Region " Cuenta de iva 2 "
    ''' <summary>
    ''' Second VAT account, following the same input rules as txtCc1_TextChanged but showing names
    ''' in lblDescX. It shares strCtaContab, strCtaM123 and strDesc with the first account, so the
    ''' two cannot be processed in overlapping steps.
    ''' </summary>
    Private Sub txtCc1x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1x.TextChanged
        If Len(txtCc1x.Text) = txtCc1x.MaxLength Then
            Call Exhibe_Mayorx()
            If strCtaM123 <> Nothing Then
                txtCc2x.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1x.SelectAll()
                txtCc1x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter or Down moves on only from a complete 4-digit major account, as for the first VAT
    ''' account.
    ''' </summary>
    Private Sub txtCc1x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1x.Text) = 4 Then
                txtCc2x.Focus()
            Else
                txtCc1x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as the first VAT segments: only digits and editing keys reach the box.
    ''' </summary>
    Private Sub txtCc1x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1x.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Subaccount lookup for the second VAT account. On a miss the segment is cleared.
    ''' </summary>
    Private Sub txtCc2x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2x.TextChanged
        If Len(txtCc2x.Text) = txtCc2x.MaxLength Then
            Call Exhibe_Sub1x()
            If strCtaM123 <> Nothing Then
                txtCc3x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2x.Text = ""
                txtCc2x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as txtCc2_KeyDown but for the second VAT account. The description in the message comes
    ''' from Leer_CtaContab on the major key.
    ''' </summary>
    Private Sub txtCc2x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc2x.Text)
                Case 0
                    strCtaContab = txtCc1x.Text
                    Call Leer_CtaContab()
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & "La cuenta " & txtCc1x.Text & " " & strDesc & Chr(13) & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc2x.Focus()
                Case 1, 2, 3
                    txtCc2x.Text = StrDup((4 - Len(txtCc2x.Text)), "0") & txtCc2x.Text
                Case txtCc2x.MaxLength
                    txtCc3x.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc2x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1x.Focus()
        End If
    End Sub
    Private Sub txtCc2x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2x.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends focus to the major-account box while it is empty.
    ''' </summary>
    Private Sub txtCc2x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2x.GotFocus
        If Len(txtCc1x.Text) = 0 Then txtCc1x.Focus()
    End Sub
    ''' <summary>
    ''' Third-level lookup for the second VAT account, which writes its result to lblDescX.
    ''' </summary>
    Private Sub txtCc3x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3x.TextChanged
        If Len(txtCc3x.Text) = txtCc3x.MaxLength Then
            Call Exhibe_Sub2x()
            If strCtaM123 <> Nothing Then
                txtCc4x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc3x.Text = ""
                txtCc3x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepting a two-level second VAT account. A missing account clears txtCc2x so it can be
    ''' retyped.
    ''' </summary>
    Private Sub txtCc3x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc3x.Text)
                Case 0
                    Call Verifica_Ccx()
                    If bolExisteNivInf = True Then
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                   "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc3x.Focus()
                    ElseIf bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc2x.Text = ""
                        txtCc2x.Focus()
                    End If
                Case 1, 2, 3
                    txtCc3x.Text = StrDup((4 - Len(txtCc3x.Text)), "0") & txtCc3x.Text
                Case txtCc3x.MaxLength
                    txtCc4x.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc3x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2x.Focus()
        End If
    End Sub
    Private Sub txtCc3x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3x.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends focus back to the first empty earlier segment of the second VAT account.
    ''' </summary>
    Private Sub txtCc3x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3x.GotFocus
        If Len(txtCc2x.Text) = 0 Then
            If Len(txtCc1x.Text) = 0 Then
                txtCc1x.Focus()
            Else
                txtCc2x.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the fourth-level name in strDesc without moving focus.
    ''' </summary>
    Private Sub txtCc4x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4x.TextChanged
        If Len(txtCc4x.Text) = txtCc4x.MaxLength Then
            Call Exhibe_Sub3x()
            If strCtaM123 <> Nothing Then
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc4x.Text = ""
                txtCc4x.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as txtCc4_KeyDown. A full fourth segment is verified silently as the last level.
    ''' </summary>
    Private Sub txtCc4x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc4x.Text)
                Case 0
                    Call Verifica_Ccx()
                    If bolExisteNivInf = True Then
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                   "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4x.Focus()
                    ElseIf bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4x.Text = ""
                        txtCc4x.Focus()
                    End If
                Case 1, 2, 3
                    txtCc4x.Text = StrDup((4 - Len(txtCc4x.Text)), "0") & txtCc4x.Text
                Case txtCc4x.MaxLength
                    Call Verifica_Ccx()
            End Select
        End If
    End Sub
    Private Sub txtCc4x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3x.Focus()
        End If
    End Sub
    Private Sub txtCc4x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4x.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Cascades back to the first empty segment of the second VAT account.
    ''' </summary>
    Private Sub txtCc4x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4x.GotFocus
        If Len(txtCc3x.Text) = 0 Then
            If Len(txtCc2x.Text) = 0 Then
                If Len(txtCc1x.Text) = 0 Then
                    txtCc1x.Focus()
                Else
                    txtCc2x.Focus()
                End If
            Else
                txtCc3x.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation as Verifica_Cc, but returns focus to txtCc1x when all segments are empty.
    ''' </summary>
    Private Sub Verifica_Ccx()
        Verifica_Cuenta(txtCc1x.Text.Trim & txtCc2x.Text.Trim & txtCc3x.Text.Trim & txtCc4x.Text.Trim, txtCc1x)
    End Sub
    ''' <summary>
    ''' Same flow as mnuConCatCta_Click, filling the x segments and lblDescX. It reads the same
    ''' modClaveCnt as the first VAT account's menu.
    ''' </summary>
    Private Sub mnuConCatCtax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConCatCtax.Click
        Try
            Dim frmCC As New frmCxc_CatCtaDesMay
            frmCC.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1x.Focus()
                Exit Sub
            Else
                txtCc1x.Text = Mid(modClaveCnt, 1, 4)
                txtCc2x.Text = Mid(modClaveCnt, 6, 4)
                txtCc3x.Text = Mid(modClaveCnt, 11, 4)
                txtCc4x.Text = Mid(modClaveCnt, 16, 4)
                lblDescX.Text = ""
                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Call Verifica_Ccx()
                ' Restored so the length test below uses the key chosen in the catalog, not the
                ' value Verifica_Ccx left behind.
                strCtaContab = strCtaContabX
                Select Case Len(strCtaContab)
                    Case 4
                        Call Exhibe_Mayorx()
                    Case 9
                        Call Exhibe_Mayorx()
                        Call Exhibe_Sub1x()
                    Case 14
                        Call Exhibe_Mayorx()
                        Call Exhibe_Sub1x()
                        Call Exhibe_Sub2x()
                    Case 19
                        Call Exhibe_Mayorx()
                        Call Exhibe_Sub1x()
                        Call Exhibe_Sub2x()
                        Call Exhibe_Sub3x()
                    Case Else
                        strCtaM123 = ""
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same lookups as the first VAT account, with the results written to lblDescX instead.
    ''' </summary>
    Private Sub Exhibe_Mayorx()
        Exhibe_NomCta(txtCc1x.Text, "sp_NomMayor", lblDescX)
    End Sub
    Private Sub Exhibe_Sub1x()
        Exhibe_NomCta(txtCc1x.Text & " " & txtCc2x.Text, "sp_NomSub", lblDescX)
    End Sub
    Private Sub Exhibe_Sub2x()
        Exhibe_NomCta(txtCc1x.Text & " " & txtCc2x.Text & " " & txtCc3x.Text, "sp_NomSubSub", lblDescX)
    End Sub
    Private Sub Exhibe_Sub3x()
        Exhibe_NomCta(txtCc1x.Text & " " & txtCc2x.Text & " " & txtCc3x.Text & " " & txtCc4x.Text, "sp_NomSubSubSub", lblDescX)
    End Sub
#End Region

#Region " Cuenta de anticipos "
    ''' <summary>
    ''' Advances account, using the same input pattern as the VAT segments. The y lookups leave
    ''' their result in strCtaM123, which is tested here. Grabar_parametros later reads the key from
    ''' strCtaContab after Agregar_espaciosy.
    ''' </summary>
    Private Sub txtCc1y_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1y.TextChanged
        If Len(txtCc1y.Text) = txtCc1y.MaxLength Then
            Call Exhibe_Mayory()
            If strCtaM123 <> Nothing Then
                txtCc2y.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1y.SelectAll()
                txtCc1y.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter or Down moves on only from a complete 4-digit major account.
    ''' </summary>
    Private Sub txtCc1y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1y.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1y.Text) = 4 Then
                txtCc2y.Focus()
            Else
                txtCc1y.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc1y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1y.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Subaccount lookup for the advances account. On a miss the segment is cleared.
    ''' </summary>
    Private Sub txtCc2y_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2y.TextChanged
        If Len(txtCc2y.Text) = txtCc2y.MaxLength Then
            Call Exhibe_Sub1y()
            If strCtaM123 <> Nothing Then
                txtCc3y.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2y.Text = ""
                txtCc2y.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rules as txtCc2_KeyDown, applied to the advances account: a bare major account is
    ''' rejected and short segments are zero-padded to 4 characters.
    ''' </summary>
    Private Sub txtCc2y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2y.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc2y.Text)
                Case 0
                    strCtaContab = txtCc1y.Text
                    Call Leer_CtaContab()
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & "La cuenta " & txtCc1y.Text & " " & strDesc & Chr(13) & "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc2y.Focus()
                Case 1, 2, 3
                    txtCc2y.Text = StrDup((4 - Len(txtCc2y.Text)), "0") & txtCc2y.Text
                Case txtCc2y.MaxLength
                    txtCc3y.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc2y_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2y.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1y.Focus()
        End If
    End Sub
    Private Sub txtCc2y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2y.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends focus to the major-account box while it is empty.
    ''' </summary>
    Private Sub txtCc2y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2y.GotFocus
        If Len(txtCc1y.Text) = 0 Then txtCc1y.Focus()
    End Sub
    Private Sub txtCc3y_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3y.TextChanged
        If Len(txtCc3y.Text) = txtCc3y.MaxLength Then
            Call Exhibe_Sub2y()
            If strCtaM123 <> Nothing Then
                txtCc4y.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc3y.Text = ""
                txtCc3y.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on an empty third segment accepts a two-level advances account, after Verifica_Ccy has
    ''' set the same shared flags that Verifica_Cc sets.
    ''' </summary>
    Private Sub txtCc3y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3y.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc3y.Text)
                Case 0
                    Call Verifica_Ccy()
                    If bolExisteNivInf = True Then
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                   "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc3y.Focus()
                    ElseIf bolExisteCnt = False Then
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc2y.Text = ""
                        txtCc2y.Focus()
                    End If
                Case 1, 2, 3
                    txtCc3y.Text = StrDup((4 - Len(txtCc3y.Text)), "0") & txtCc3y.Text
                Case txtCc3y.MaxLength
                    txtCc4y.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc3y_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3y.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2y.Focus()
        End If
    End Sub
    Private Sub txtCc3y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3y.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends focus back to the first empty earlier segment of the advances account.
    ''' </summary>
    Private Sub txtCc3y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3y.GotFocus
        If Len(txtCc2y.Text) = 0 Then
            If Len(txtCc1y.Text) = 0 Then
                txtCc1y.Focus()
            Else
                txtCc2y.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the fourth-level name of the advances account in strDesc without moving focus. On a
    ''' miss the segment is cleared for retyping.
    ''' </summary>
    Private Sub txtCc4y_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4y.TextChanged
        If Len(txtCc4y.Text) = txtCc4y.MaxLength Then
            Call Exhibe_Sub3y()
            If strCtaM123 <> Nothing Then
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc4y.Text = ""
                txtCc4y.Focus()
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
