' Handles this form's menu clicks and loads the values that shape the form. Each menu handler
' shows a wait cursor, opens one dialog modally, and sets module-level values such as modStaRep,
' modClaveGpo and modClaveCli around that call; the dialog sees them while open, and they are
' cleared after it closes. The helper routines read the SegAnos, SegOpciones and OpePrm tables
' over SqlClient into shared fields. Autoriza_Opciones then turns the options vector into enabled
' or disabled menu items. The fields cnnBDSEG, cnnBDOpe, cmdDatos and darTemp are shared, so one
' database routine must finish, with its Finally closing the reader and connection, before another
' starts.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Menu: Reportes"

    Private Sub mnuRepSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The wait cursor covers the dialog's construction and load, and is reset to Default only
        ' after ShowDialog returns.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarSelecciones As New frmCxc_ConsultarSelecciones
        ' modStaRep is 1 only while the dialog is open; since ShowDialog is modal, the resets
        ' below run only after the user closes it. modAc is zeroed both before and after, so the
        ' dialog always starts and ends with 0.
        modStaRep = 1
        modAc = 0
        frmConsultarSelecciones.ShowDialog()
        modAc = 0
        modStaRep = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuRepDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarDocumentos As New frmCxc_ConsultarDocs
        ' The group and client keys are blanked before the report opens, so it starts with no
        ' group ("") and client 0 instead of keys left over from an earlier form.
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        frmConsultarDocumentos.ShowDialog()
        modStaRep = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuRepCdx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarCdx As New frmCxc_ConsultarCdx
        ' The same pattern as the documents report: clear group and client keys, set modStaRep to
        ' 1 for the modal dialog, and set it back to 0 afterwards.
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        frmConsultarCdx.ShowDialog()
        modStaRep = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuRepSal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarSaldos As New frmCxc_ConsultarSaldos
        ' Keys cleared and modStaRep raised only for the lifetime of this modal dialog.
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        frmConsultarSaldos.ShowDialog()
        modStaRep = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuRepAntSal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarAntiguedad As New frmCxc_ConsultarAntiguedad
        ' Same key reset and modStaRep bracketing as the other report handlers.
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        frmConsultarAntiguedad.ShowDialog()
        modStaRep = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuRepEdosCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarEdosDeCta As New frmCxc_ConsultarEdosDeCta
        ' Same key reset and modStaRep bracketing as the other report handlers.
        modClaveGpo = ""
        modClaveCli = 0
        modStaRep = 1
        frmConsultarEdosDeCta.ShowDialog()
        modStaRep = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "Menu Mantenimiento"

    Private Sub mnuManPar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmManParametros As New frmCxc_ManParametros
        ' No group or client keys are cleared here; only modStaRep is bracketed around the dialog.
        modStaRep = 1
        frmManParametros.ShowDialog()
        modStaRep = 0
        ' These two calls run only after the parameters dialog has closed, Contabilidad first and
        ' then Cxc, so they run with whatever the dialog left in shared state.
        Conexion_a_Contabilidad()
        Conexion_a_Cxc()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuManPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmManPeriodo As New frmCxc_ManPeriodo
        frmManPeriodo.ShowDialog()
        ' The label is refreshed from modNomMes after the dialog closes, so it reflects any month
        ' name the dialog stored there.
        lblNomMes.Text = modNomMes
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ManModMov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmManModCdx As New frmCxc_ManModCdx
        frmManModCdx.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ManBorMov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmManBorCdx As New frmCxc_ManBorCdx
        frmManBorCdx.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuManBorDocPag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmBordoc As New frmCxc_ManBorDocPag
        frmBordoc.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuConSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConSeg As New frmCxc_ConsultarSeguridad
        frmConSeg.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuBorSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmBorSeg As New frmCxc_BorrarSeguridad
        frmBorSeg.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuManCieAnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmManAnu As New frmCxc_ManCieAnu
        ' mCieAnu is reset to 0 before the dialog, so only a value of 1 set during this dialog
        ' makes the form close below.
        mCieAnu = 0
        frmManAnu.ShowDialog()
        lblNomMes.Text = modNomMes
        ' Left-pads the month to two digits: "3" becomes StrDup(1, "0") + "3" = "03", and "12"
        ' gets StrDup(0, "0"), which is empty. A trimmed value longer than two characters gives a
        ' negative count, which makes StrDup throw.
        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") + modMesOpe.Trim
        ' The month name and last day are recomputed from the padded month before the label is set
        ' again. Both routines use Val, so "03" and "3" give the same result.
        Nombre_Mes()
        Calcular_UltDia()
        lblNomMes.Text = modNomMes
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' When the dialog reports 1, this form is hidden and closed, and frmfin is then shown
        ' modally. The cursor has already been reset above, before the form closes.
        If mCieAnu = 1 Then
            Me.Visible = False
            Me.Close()
            frmfin.ShowDialog()
        End If
    End Sub

    Private Sub mnuAudCxCCnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmConsultarAudCnt As New frmCxc_ConsultarAudCnt
        frmConsultarAudCnt.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmEmail As New frmCxc_ManEmail
        frmEmail.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "Menu: Help - Acerca"

    Private Sub mnuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim frmAcercaDe As New frmCxc_AcercaDe
        frmAcercaDe.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Reads the SegAnos row whose key is strClaveAnos and copies its second column (ordinal 1)
    ''' into both strVectorAnos and modVectorAnos.
    ''' </summary>
    Private Sub Leer_VectorAnos()
        Try
            ' The connection string is set on every call because the Finally block disposes
            ' cnnBDSEG at the end of each read.
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strAnos = "SELECT * FROM SegAnos " & _
                            "WHERE SegAnos_Clave = " + PreparaStr(strClaveAnos.ToString())
            cmdDatos = New SqlCommand(strAnos, cnnBDSEG)
            darTemp = cmdDatos.ExecuteReader()
            ' Only the first matching row is used. With no rows, or a failed Read, a message box
            ' is shown and both vectors keep their earlier values.
            If darTemp.HasRows Then
                If darTemp.Read Then
                    strVectorAnos = darTemp.GetString(1)
                    modVectorAnos = strVectorAnos
                Else
                    MessageBox.Show("Error al leer registro: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("No existe: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al leer registro: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Each object is closed only if it was created, so a failure before ExecuteReader does
            ' not stop the connection from being closed and disposed.
            If cmdDatos IsNot Nothing Then cmdDatos.Dispose()
            If darTemp IsNot Nothing Then darTemp.Close()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever SQL the caller has already placed in strDatos as a non-query against the SEG
    ''' database. Errors are only shown in a message box and are not rethrown, so the caller cannot
    ''' tell whether the update happened.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDSEG)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            ' Only Close is called on cnnBDSEG here, not Dispose as in the read routines.
            cnnBDSEG.Close()
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The same as Actualiza_datos, but the statement in strDatos runs against the operations
    ''' database through cnnBDOpe.
    ''' </summary>
    Private Sub Actualiza_datosOpe()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads three settings from the OpePrm row keyed by strClave. bolExisteRegistro is cleared
    ''' first and becomes True only once a row has been read.
    ''' </summary>
    Private Sub Leer_ParametrosOpe()
        Try
            bolExisteRegistro = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strPrm = "SELECT * FROM OpePrm " & _
            "WHERE OpePrm_Cve = " + PreparaStr(strClave)
            cmdOpe = New SqlCommand(strPrm, cnnBDOpe)
            dapOpe.SelectCommand = New SqlCommand(strPrm, cnnBDOpe)
            darOpe = cmdOpe.ExecuteReader()
            If darOpe.HasRows Then
                If darOpe.Read() Then
                    Try
                        ' Columns are read by position (26, 32 and 148), each in its own Try. A
                        ' NULL or a type mismatch in one column falls back to its default without
                        ' losing the others.
                        modVecCom = darOpe.GetString(26)
                    Catch ex As Exception
                        ' Default vector of 250 "0" characters.
                        modVecCom = StrDup(250, "0")
                    End Try
                    Try
                        modVecFac = darOpe.GetString(32)
                    Catch ex As Exception
                        modVecFac = StrDup(250, "0")
                    End Try
                    Try
                        mintUsoCfdi = darOpe.GetInt32(148)
                    Catch ex As Exception
                        ' Defaults to 0 when column 148 cannot be read as an integer.
                        mintUsoCfdi = 0
                    End Try
                    bolExisteRegistro = True
                End If
            End If
        Catch ex As Exception
            ' A failure outside the per-column Try blocks, such as on Open or ExecuteReader,
            ' leaves bolExisteRegistro False and shows the message text.
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cmdOpe IsNot Nothing Then cmdOpe.Dispose()
            dapOpe.Dispose()
            If darOpe IsNot Nothing Then darOpe.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal for the string-built queries. Blank or whitespace-only
    ''' input returns the bare word NULL, unquoted. Otherwise each single quote is doubled, the
    ''' value is trimmed and wrapped in quotes: " O'Hara " becomes 'O''Hara'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    Private Sub Carga_ParametrosImagenes()
        ' Each path is modPathImag with a backslash and file name appended. If modPathImag already
        ' ends in a backslash, the result has two.
        modLogoChico = modPathImag & "\Sierra1x.png"
        modLogoGrande = modPathImag & "\Sierra1.png"
        modLogoSolo = modPathImag & "\Sierra6.jpg"
        modLogoSierra = modPathImag & "\Sierra4.jpg"
        modSierraNet = modPathImag & "\SierraNet.png"
    End Sub


    ''' <summary>
    ''' Sets bolExisteLicPc to True when mLicPc matches one of entries 1 through 10 of modLicMacAdr,
    ''' checked after Licencia_MacAdr runs and, on the second pass, after Licencia_MacAdrVista. When
    ''' modCnx is 1, no check is made and the flag is simply True.
    ''' </summary>
    Private Sub Leer_mLicPc()
        bolExisteLicPc = False
        If modCnx <> 1 Then
            ' Ciclo para verificar licencia
            claLicMacAdr.Licencia_MacAdr()
            ' Exit Sub on the first match skips the second check entirely.
            For intI = 1 To 10
                If modLicMacAdr(intI) = mLicPc Then
                    bolExisteLicPc = True
                    Exit Sub
                End If
            Next intI
            ' This is a string comparison, so it works character by character: "6.1" passes, but
            ' "10" sorts before "6" and does not.
            If strVerSO >= "6" Then
                claLicMacAdrVista.Licencia_MacAdrVista()
                For intI = 1 To 10
                    If modLicMacAdr(intI) = mLicPc Then
                        bolExisteLicPc = True
                        Exit Sub
                    End If
                Next intI
            End If
        Else
            bolExisteLicPc = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the user's options row from SegOpciones. It stores the trimmed name and the options
    ''' vector, then counts the enabled options in intOpc.
    ''' </summary>
    Private Sub Leer_Opciones()
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strOpciones = "SELECT * FROM SegOpciones " & _
                        "WHERE SegOpciones_ClaveUsuarioSistema = " + PreparaStr(strUsuarioSistema.ToString())
            cmdDatos = New SqlCommand(strOpciones, cnnBDSEG)
            darTemp = cmdDatos.ExecuteReader()
            If darTemp.HasRows Then
                If darTemp.Read Then
                    strNombre = darTemp.GetString(1).Trim
                    strVectorOpciones = darTemp.GetString(2)
                    intOpc = 0
                    ' Adds up the digits of the first intMaxOpc characters. Non-digits and
                    ' positions past the end count as 0. For example, "1101" with intMaxOpc = 4
                    ' gives 1+1+0+1 = 3.
                    For intI = 1 To intMaxOpc
                        intOpc = intOpc + Val(Mid(strVectorOpciones, intI, 1))
                    Next intI
                Else
                    MessageBox.Show("Error al leer registro: " + Err.Number.ToString + " " + Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' When no row exists, only intOpc is reset. strNombre and strVectorOpciones are
                ' not cleared here, so the check below uses whatever they held before.
                intOpc = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cmdDatos IsNot Nothing Then cmdDatos.Dispose()
            If darTemp IsNot Nothing Then darTemp.Close()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
        ' Runs after the Finally block, whether or not the query succeeded. An empty name marks
        ' the user as not found and replaces the vector with 100 "0" characters, which disables
        ' every option.
        If strNombre = "" Then
            bolExisteRegistro = False
            strVectorOpciones = StrDup(100, "0")
        Else
            bolExisteRegistro = True
            ' A found user with an empty vector also gets 100 zeros, so modOpciones always
            ' receives a string and not an empty one.
            If strVectorOpciones = "" Then strVectorOpciones = StrDup(100, "0")
        End If
        modOpciones = strVectorOpciones
    End Sub

    Private Sub Nombre_Mes()
        ' Val tolerates a leading zero, so "03" gives Marzo. A month outside 1 to 12, including
        ' Val's 0 for non-numeric text, leaves modNomMes unchanged.
        Select Case Val(modMesOpe)
            Case 1 : modNomMes = "Enero"
            Case 2 : modNomMes = "Febrero"
            Case 3 : modNomMes = "Marzo"
            Case 4 : modNomMes = "Abril"
            Case 5 : modNomMes = "Mayo"
            Case 6 : modNomMes = "Junio"
            Case 7 : modNomMes = "Julio"
            Case 8 : modNomMes = "Agosto"
            Case 9 : modNomMes = "Septiembre"
            Case 10 : modNomMes = "Octubre"
            Case 11 : modNomMes = "Noviembre"
            Case 12 : modNomMes = "Diciembre"
        End Select
    End Sub

    ''' <summary>
    ''' Sets modDia to the last day of month modMesOpe in year modAno. As in Nombre_Mes, a month
    ''' outside 1 to 12 leaves modDia unchanged.
    ''' </summary>
    Private Sub Calcular_UltDia()
        Select Case Val(modMesOpe)
            Case 1, 3, 5, 7, 8, 10, 12
                modDia = 31
            Case 4, 6, 9, 11
                modDia = 30
            Case 2
                ' Subtracting 1900 does not change the remainder mod 4, since 1900 is a multiple
                ' of 4. For 2024, 124 Mod 4 = 0 gives 29; for 2023, 123 Mod 4 = 3 gives 28.
                If (Val(modAno) - 1900) Mod 4 = 0 Then
                    modDia = 29
                Else
                    modDia = 28
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each position of strVectorOpciones drives one menu item: "1" enables it, and any other
    ''' character, or a position past the end of the string, disables it.
    ''' </summary>
    Private Sub Autoriza_Opciones()
        ' The loop body never uses intJ, so every pass makes the same assignments. If intMaxOpc is
        ' 0 or less, no menu item changes at all.
        For intJ = 1 To intMaxOpc
            ' Positions 1 to 7 drive the first group of menu items, from Movimientos through
            ' Selecciones. For example, a vector starting "1010000" enables Movimientos and
            ' Clientes only.
            If Mid(strVectorOpciones, 1, 1) = "1" Then MovimientosToolStripMenuItem.Enabled = True Else MovimientosToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 2, 1) = "1" Then CargosMúltiplesToolStripMenuItem.Enabled = True Else CargosMúltiplesToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 3, 1) = "1" Then ClientesToolStripMenuItem.Enabled = True Else ClientesToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 4, 1) = "1" Then TipoDeMovimientoToolStripMenuItem.Enabled = True Else TipoDeMovimientoToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 5, 1) = "1" Then CiudadesToolStripMenuItem.Enabled = True Else CiudadesToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 6, 1) = "1" Then GruposToolStripMenuItem.Enabled = True Else GruposToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 7, 1) = "1" Then SeleccionesToolStripMenuItem.Enabled = True Else SeleccionesToolStripMenuItem.Enabled = False

            ' Positions 8 to 12 drive the second set of Clientes, movement types, Ciudades, Grupos
            ' and Selecciones items, whose names end in 1 or 2.
            If Mid(strVectorOpciones, 8, 1) = "1" Then ClientesToolStripMenuItem1.Enabled = True Else ClientesToolStripMenuItem1.Enabled = False
            If Mid(strVectorOpciones, 9, 1) = "1" Then TiposDeMovimiento2ToolStripMenuItem1.Enabled = True Else TiposDeMovimiento2ToolStripMenuItem1.Enabled = False
            If Mid(strVectorOpciones, 10, 1) = "1" Then CiudadesToolStripMenuItem1.Enabled = True Else CiudadesToolStripMenuItem1.Enabled = False
            If Mid(strVectorOpciones, 11, 1) = "1" Then GruposToolStripMenuItem1.Enabled = True Else GruposToolStripMenuItem1.Enabled = False
            If Mid(strVectorOpciones, 12, 1) = "1" Then SeleccionesToolStripMenuItem1.Enabled = True Else SeleccionesToolStripMenuItem1.Enabled = False

            ' Positions 13 to 17 match the report handlers: documents, movements, balances, aging
            ' and account statements.
            If Mid(strVectorOpciones, 13, 1) = "1" Then DocumentosToolStripMenuItem1.Enabled = True Else DocumentosToolStripMenuItem1.Enabled = False
            If Mid(strVectorOpciones, 14, 1) = "1" Then Movimientos3ToolStripMenuItem.Enabled = True Else Movimientos3ToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 15, 1) = "1" Then SaldoDeClientesToolStripMenuItem.Enabled = True Else SaldoDeClientesToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 16, 1) = "1" Then AntiguedadDeSaldosToolStripMenuItem.Enabled = True Else AntiguedadDeSaldosToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 17, 1) = "1" Then EstadosDeCuentaToolStripMenuItem.Enabled = True Else EstadosDeCuentaToolStripMenuItem.Enabled = False

            ' Positions 18 to 26 drive the maintenance items, from parameters through the SMTP
            ' setup. A 100-character all-zero vector from Leer_Opciones disables every one of
            ' them.
            If Mid(strVectorOpciones, 18, 1) = "1" Then ParámetrosToolStripMenuItem.Enabled = True Else ParámetrosToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 19, 1) = "1" Then ModificarToolStripMenuItem.Enabled = True Else ModificarToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 20, 1) = "1" Then BorrarToolStripMenuItem.Enabled = True Else BorrarToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 21, 1) = "1" Then BorrarDocumentosPagadosToolStripMenuItem.Enabled = True Else BorrarDocumentosPagadosToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 22, 1) = "1" Then CierreAnualToolStripMenuItem.Enabled = True Else CierreAnualToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 23, 1) = "1" Then ConsultarSeguridadToolStripMenuItem.Enabled = True Else ConsultarSeguridadToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 24, 1) = "1" Then BorrarSeguridadToolStripMenuItem.Enabled = True Else BorrarSeguridadToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 25, 1) = "1" Then AuditoriaErpToolStripMenuItem.Enabled = True Else AuditoriaErpToolStripMenuItem.Enabled = False
            If Mid(strVectorOpciones, 26, 1) = "1" Then AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Enabled = True Else AltaDeServidorSmtpEmisorYMensajeToolStripMenuItem.Enabled = False
        Next intJ
    End Sub

End Class
End Namespace
