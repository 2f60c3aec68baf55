Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ZipForge2003
Imports System.Windows
Imports System.Text
Imports System.Net
Imports System.Net.Mime.MediaTypeNames
Imports System.Net.Mail
Imports System.ServiceProcess


Namespace WelnoNo
Partial Public Class frmCxc_ConsultarEdosDeCta

    Inherits System.Windows.Forms.Form

    Private Sub Leer_Gpo()
        bolExisteGpo = False     'Se asume que no existe el Grupo
        Try
            cnnBDOpeGpo.ConnectionString = WelnoNo.modstrcnnBDOpe
            cnnBDOpeGpo.Open()       ' Se abre la conexión
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = @Clave"
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)                        ' Se define el objeto Command
            cmdGpo.Parameters.AddWithValue("@Clave", ValorParametro(strCveGpo))
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)          ' Se define el SelectCommand a ejecutar por el DataAdapter
            dapGpo.SelectCommand.Parameters.AddWithValue("@Clave", ValorParametro(strCveGpo))
            darGpo = cmdGpo.ExecuteReader()                                     ' Se ejecuta el comando
            If darGpo.HasRows AndAlso darGpo.Read() = True Then        ' Si hay filas y se lee la primera
                'Lee los valores de las columnas del DataReader en orden consecutivo
                Try
                    ' A NULL or non-text second column leaves an empty description, but the group
                    ' still counts as found.
                    strGpoDes = darGpo.GetString(1).Trim()
                Catch ex As Exception
                    strGpoDes = ""
                End Try

                bolExisteGpo = True
            End If

        Catch Exc As Exception           ' Se produjo un error
            MessageBox.Show(Exc.Message.ToString)

        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()

        End Try
    End Sub

    Private Sub Leer_Sel()
        bolExisteSel = False     'Se asume que no existe el Articulos
        Try
            cnnBDOpeSel.ConnectionString = WelnoNo.modstrcnnBDOpe
            cnnBDOpeSel.Open()       ' Se abre la conexión
            strSel = "SELECT * FROM OpeSel WHERE OpeSel_Clave = @Clave"
            cmdSel = New SqlCommand(strSel, cnnBDOpeSel)      ' Se define el objeto Command
            cmdSel.Parameters.AddWithValue("@Clave", ValorParametro(txtSel.Text))
            dapSel.SelectCommand = New SqlCommand(strSel, cnnBDOpeSel)          ' Se define el SelectCommand a ejecutar por el DataAdapter
            dapSel.SelectCommand.Parameters.AddWithValue("@Clave", ValorParametro(txtSel.Text))
            darSel = cmdSel.ExecuteReader()         ' Se ejecuta el comando
            If darSel.HasRows AndAlso darSel.Read() = True Then           ' Si hay filas se lee el primer
                'Lee los valores de las columnas del DataReader en orden consecutivo
                Try
                    ' As in Leer_Gpo, an unreadable description still counts as an existing
                    ' selection.
                    strSelDes = darSel.GetString(1).Trim()
                Catch ex As Exception
                    strSelDes = ""
                End Try
                bolExisteSel = True
            End If
        Catch Exc As Exception                    ' Se produjo un error
            MessageBox.Show(Exc.Message.ToString)

        Finally
            cmdSel.Dispose()
            dapSel.Dispose()
            If darSel IsNot Nothing Then darSel.Close()
            cnnBDOpeSel.Close()
            cnnBDOpeSel.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Blank input becomes the unquoted word NULL. Otherwise single quotes are doubled and the
    ''' trimmed value is quoted, so " a'b " becomes 'a''b'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        'Devuelve una cadena más segura para incluir en un comando SQL
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" + strValor.Trim + "'"
        End If
    End Function

    ''' <summary>
    ''' Nothing or blank becomes DBNull. Because "= NULL" is never true in SQL, a blank key finds no
    ''' row and the lookup reports not found.
    ''' </summary>
    Private Function ValorParametro(ByVal strValor As String) As Object
        'Devuelve el valor a usar como parámetro de un comando SQL
        If strValor Is Nothing OrElse strValor.Trim = "" Then
            ValorParametro = DBNull.Value
        Else
            ValorParametro = strValor.Trim
        End If
    End Function

    Private Sub Limite_Fechas()
        ' Any error in this block is swallowed, and the pickers keep whatever values were set
        ' before it failed.
        Try
            cnnBDCxcFec.ConnectionString = WelnoNo.modstrcnnBDCxc
            cnnBDCxcFec.Open()
            strFec = "SELECT MIN(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)

            Try
                ' On an empty CxcCdx, MIN returns DBNull and the conversion to Date fails. The
                ' start date then falls back to today, while datFecPreg keeps its previous value.
                datFecPreg = cmdFec.ExecuteScalar
                dtpFechaIni.Value = datFecPreg
                datFecha1 = dtpFechaIni.Value
            Catch ex As Exception
                dtpFechaIni.Value = Today.Date
                datFecha1 = dtpFechaIni.Value
            End Try

            strFec = "SELECT MAX(CxcCdx_Fec) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                datFecUreg = Today.Date
                dtpFechaFin.Value = datFecUreg
                datFecha2 = dtpFechaFin.Value
            Catch ex As Exception
                dtpFechaFin.Value = Today.Date
                datFecha2 = dtpFechaFin.Value
            End Try

            strFec = "SELECT MAX(CxcCdx_Ven) FROM CxcCdx"
            cmdFec = New SqlCommand(strFec, cnnBDCxcFec)
            Try
                datFecUven = cmdFec.ExecuteScalar
            Catch ex As Exception
                datFecUven = Today.Date
            End Try

            ' The end date is today only in the working year modAno. In any other year it is
            ' December 31 of modAno, and this overrides the value set above.
            If Today.Year = WelnoNo.modAno Then
                dtpFechaFin.Value = Today.Date
            Else
                dtpFechaFin.Value = DateSerial(WelnoNo.modAno, "12", "31")
            End If

            ' Both pickers use the earliest movement date as their lower bound, so no range can
            ' start before the first CxcCdx record.
            dtpFechaIni.MinDate = datFecPreg
            dtpFechaFin.MinDate = datFecPreg

        Catch ex As Exception
        Finally
            cnnBDCxcFec.Close()
            cnnBDCxcFec.Dispose()
        End Try

    End Sub

    Private Sub Tool_tips()
        ' Chr(13) splits the tooltip into three lines.
        ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" & Chr(13) + "Click en registro para calcular" & Chr(13) + "Click en columna para ordenar")
    End Sub

    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        ' The bar runs from 0 to intMax in steps of one, so intMax must be set before this call.
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    Private Sub chkVen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVen.CheckedChanged
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Exhibe_Cdx()
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub Enviar_Correo()
        Try
            ' The grid row index is applied to davCli, so the grid must show davCli rows in the
            ' same order. A missing column leaves the address empty.
            strEmail1 = davCli.Item(grdCli.CurrentRowIndex)("aEma").ToString.Trim

        Catch ex As Exception
            strEmail1 = ""
        End Try

        Try
            strEmail2 = davCli.Item(grdCli.CurrentRowIndex)("aCC").ToString.Trim

        Catch ex As Exception
            strEmail2 = ""
        End Try

        Try
            strEmaZon = davCli.Item(grdCli.CurrentRowIndex)("aEmaZon").ToString.Trim

        Catch ex As Exception
            strEmaZon = ""
        End Try

        ' Without a main address nothing is sent, and neither counter moves.
        If strEmail1 <> "" Then
            Enviar_Email()

            mMsgEmi = mMsgEmi.Trim
            ' Failed sends are counted in intKont and written to the log. Successful ones only add
            ' to intEnv.
            If bolInter = False Then
                strMensaje = mCli + " " + mEmp
                intKont = intKont + 1
                Crear_ArchivoTxt()
            Else
                intEnv = intEnv + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes to file number 1, which the caller must have opened with FileOpen.
    ''' </summary>
    Private Sub Crear_ArchivoTxt()
        strLinea = ""
        Try
            strLinea = strMensaje
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Try
            'Escribir en el archivo 
            Print(1, strMensaje)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)     ' Se produjo un error
        End Try
        ' PrintLine is outside the Try, so a file that is not open raises to the caller.
        PrintLine(1)
    End Sub

    Private Sub Enviar_Email()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            ' Reset first so that every failure path, including one raised before the send,
            ' reports the email as not sent to Enviar_Correo.
            bolInter = False

            ' Example: mPathPdf "Pdf\", mCli "C1", mFec "F" and mEmp "E" give "Pdf\C1 F E.pdf".
            ' The statement must already exist under exactly that name.
            strPath1 = mPathPdf + mCli + " " + mFec + " " + mEmp + ".pdf"
            Try
                mEmaGrl = mEmaGrl.Trim
            Catch ex As Exception
                mEmaGrl = ""
            End Try

            modNombreEmpresa = modNombreEmpresa.Trim

            ' A non-numeric mSegSmtp raises on this conversion, and the email is not sent.
            intSsl = mSegSmtp
            Asigna_intSsl()

            Dim attachment As System.Net.Mail.Attachment
            ' This constructor opens the PDF at once. A missing file therefore ends the method in
            ' the outer handler with bolInter still False, and the caller logs the customer as
            ' failed.
            attachment = New System.Net.Mail.Attachment(strPath1)
            attachment.Dispose()

            Try
                Dim smtp As New SmtpClient()
                Dim message As New MailMessage()

                smtp.Credentials = New System.Net.NetworkCredential(mDeEmi, mPswEmi)
                smtp.Port = mPtoSmtp          '  587
                smtp.Host = mSvrSmtp

                smtp.EnableSsl = bolSsl

                message = New MailMessage()
                With message
                    .From = New MailAddress(mDeEmi)
                    .To.Add(strEmail1)

                    strEmaGrl = mEmaGrl 'Se forma la cuenta de mail que aternativamente se antepone a la opcion capturada en el cliente
                    ' The 26th character of modVecCxc (Mid counts from 1) set to "1" sends the
                    ' copy to the customer's sales-zone address instead of the general one, but
                    ' only when the zone address is not empty. A shorter string gives "" and keeps
                    ' the general address.
                    If Mid(modVecCxc, 26, 1) = "1" Then 'Si es igual a uno implica que se envian los email´s a la zona del vendedor (implica que el usr sistema es vendedor y no administrador)
                        If Len(strEmaZon) > 0 Then 'Si tiene mail configurado el vendedor(zona)
                            strEmaGrl = strEmaZon 'Le asignamos la cuenta de mail del vendedor asociada al cliente sobre el que ese esta posicionado.
                        End If
                    End If

                    ' Copy rules: with no general address and no customer CC, nothing is copied.
                    ' When only one exists, that one is used. When both exist, the list is
                    ' "cc,general". CC.Add accepts the comma-separated form as separate addresses.
                    strEmailX = ""
                    If Len(strEmaGrl) = 0 Then 'Si esta vacia la cta de mail general
                        If Len(strEmail2) > 0 Then 'Se verifica si el cliente tiene cuenta de mail
                            strEmailX = strEmail2
                        End If
                    Else
                        If Len(strEmail2) = 0 Then
                            strEmailX = strEmaGrl 'Se atiende el mail de la empresa o sucursal.
                        Else
                            strEmailX = strEmail2 + "," + strEmaGrl 'Si tiene mail el cliente
                        End If
                    End If

                    If Len(strEmailX) > 0 Then 'Si se cuenta con alguna cta de correo
                        .CC.Add(strEmailX)
                    End If

                    .Subject = "Estado de cuenta " + mCli + " " + mFec + " " + mEmp + " de " + modNombreEmpresa + "  " + WelnoNo.mAsuEmi
                    .Body = WelnoNo.mMsgEmi
                    If System.IO.File.Exists(strPath1) Then
                        Dim Att1 As New System.Net.Mail.Attachment(strPath1)
                        .Attachments.Add(Att1)
                    End If

                End With

                Try
                    smtp.Send(message)
                    ' Set only after Send returns. Disposing the attachments here releases the
                    ' attached PDF file.
                    bolInter = True
                    message.Attachments.Dispose()
                Catch exc As Exception
                    MessageBox.Show(exc.Message.ToString)

                Finally
                    message.Dispose()
                    smtp.Dispose()
                End Try

            Catch exc2 As Exception
                MessageBox.Show(exc2.Message.ToString)
            End Try


        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString)
        End Try

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub chkImpTodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImpTodo.CheckedChanged
        Select Case chkImpTodo.Checked
            Case False
                ImprimirToolStripButton.ToolTipText = "Imprimir estado de cuenta seleccionado"
            Case True
                ImprimirToolStripButton.ToolTipText = "Imprimir todos los estados de cuenta"
        End Select
    End Sub

    Private Sub Leer_ParametrosCxc()
        '------------------------------------------------------------
        'Si no existe el Parámetros, se da de alta con valores en blanco
        '------------------------------------------------------------
        '

        Try
            cnnBDCxc.ConnectionString = WelnoNo.modstrcnnBDCxc
            cnnBDCxc.Open()            ' Se abre la conexión

            ' The key is built with PreparaStr, so the command text ends in the literal '0001'.
            strPrm = "SELECT * FROM CxcPrm WHERE CxcPrm_Cve = " + PreparaStr("0001")
            cmdCxc = New SqlCommand(strPrm, cnnBDCxc)
            dapCxc.SelectCommand = New SqlCommand(strPrm, cnnBDCxc)          ' Se define el SelectCommand a ejecutar por el DataAdapter

            darCxc = cmdCxc.ExecuteReader()         ' Se ejecuta el comando
            If darCxc.HasRows AndAlso darCxc.Read() = True Then           ' Si hay filas se lee el primer
                'Lee los valores de las columnas del DataReader en orden consecutivo
                Try
                    ' Columns are read by position (27 to 35), so reordering the CxcPrm columns
                    ' shifts every SMTP setting. A NULL or non-text column makes GetString raise,
                    ' and the default in the Catch is used.
                    mCveSmtp = darCxc.GetString(28).Trim
                Catch ex As Exception
                    mCveSmtp = "0"
                End Try

                ' A key of 5 leaves the SMTP settings already in memory untouched. The comparison
                ' converts mCveSmtp to a number, so a non-numeric value raises into the handler
                ' below.
                If mCveSmtp <> 5 Then   '4Sep19: para evitar que inicialice falsamente parámetros de smtp.

                    Try
                        mSvrSmtp = darCxc.GetString(27).Trim
                    Catch ex As Exception
                        mSvrSmtp = "smtp.live.com"
                    End Try

                    Try
                        mSegSmtp = darCxc.GetString(29).Trim
                    Catch ex As Exception
                        mSegSmtp = "0"
                    End Try

                    'Se inicializan las variables de seguridad SMTP
                    intSsl = mSegSmtp
                    Asigna_intSsl()
                    Select Case intSsl
                        Case 0
                            bolSsl = True
                        Case 1
                            bolSsl = False
                        Case Else
                            bolSsl = True
                    End Select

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
                        mEmaGrl = darCxc.GetString(35).Trim   'Se adiciona el 5Agos20121. Para mandar correo a areas administrativas
                    Catch ex As Exception
                        mEmaGrl = ""
                    End Try

                End If

            End If

        Catch Exc As Exception    ' Se produjo un error
            MessageBox.Show(Exc.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            cmdCxc.Dispose()
            dapCxc.Dispose()
            If darCxc IsNot Nothing Then darCxc.Close()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Security code 1 turns SSL off. Code 0 and any other value turn it on, so "0" or "2" gives
    ''' EnableSsl True and "1" gives False.
    ''' </summary>
    Private Sub Asigna_intSsl()
        Select Case intSsl
            Case 0
                bolSsl = True
            Case 1
                bolSsl = False
            Case Else
                bolSsl = True
        End Select
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' bLoad stays True only while the filters are reset, and is cleared before the grid is
        ' rebuilt.
        bLoad = True
        Inicializar_filtros()
        CalcularToolStripButton1.Enabled = True

        bLoad = False

        Exhibe_grid()

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
