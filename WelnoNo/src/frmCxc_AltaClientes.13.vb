Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

#Region "Codigo Alta_ClientePdv()"
    ''' <summary>
    ''' Builds a positional INSERT for PdvCli from the form's text boxes and from form-level fields
    ''' set elsewhere, such as strVecCli, strFechaG, strLin1 to strLin4, strStaCre, decLimCreMes and
    ''' intTabIva. It then hands the statement to Actualiza_datosPdv. strFechaG is only read here,
    ''' so it holds whatever value an earlier step stored.
    ''' </summary>
    Private Sub Alta_ClientePdv()

        Try
            ' There is no column list, so the order of these values must match PdvCli's column
            ' order exactly. The two zeros are fixed values. The fiscal combos contribute both
            ' their SelectedIndex and the first four characters of their item text. For example,
            ' an item "ABC - x" gives "ABC ", kept untrimmed here but trimmed in
            ' Modificar_ClientePdv.
            strCli = "INSERT INTO PdvCli VALUES (" & PreparaStr(txtCli.Text) & "," _
                    & PreparaStr(txtNom.Text) & "," _
                    & PreparaStr(txtDom.Text) & "," _
                    & PreparaStr(txtCol.Text) & "," _
                    & PreparaStr(txtCiu.Text) & "," _
                    & PreparaStr(txtCp.Text) & "," _
                    & PreparaStr(txtEma.Text) & "," _
                    & PreparaStr(txtTel.Text) & "," _
                    & PreparaStr(txtFax.Text) & "," _
                    & PreparaStr(strVecCli) & "," _
                    & PreparaStr(strFechaG) & "," _
                    & PreparaStr(strLin1) & "," _
                    & PreparaStr(strLin2) & "," _
                    & PreparaStr(strLin3) & "," _
                    & PreparaStr(strLin4) & "," _
                    & PreparaStr(strStaCre) & "," _
                    & PreparaStr(0) & "," _
                    & PreparaStr(decLimCreMes) & "," _
                    & PreparaStr(0) & "," _
                    & PreparaStr(txtRfc.Text) & "," _
                    & PreparaStr(cmbRegFis.SelectedIndex) & "," _
                    & PreparaStr(Mid(cmbRegFis.SelectedItem, 1, 4)) & "," _
                    & PreparaStr(cmbUsoCfdi.SelectedIndex) & "," _
                    & PreparaStr(Mid(cmbUsoCfdi.SelectedItem, 1, 4)) & "," _
                    & PreparaStr(intTabIva) & "," _
                    & PreparaStr(txtNum.Text) & "," _
                    & PreparaStr(txtCiu.Text) & ")"

            ' The command is only attached to dapCli on cnnBDCli. The statement text reaches
            ' Actualiza_datosPdv through strDatos.
            dapCli.InsertCommand = New SqlCommand(strCli, cnnBDCli)

            strDatos = strCli
            Actualiza_datosPdv()

        Catch ex As Exception

        End Try
        ' The Catch above is empty, so Beep sounds whether or not the statement was built and
        ' passed on.
        Beep()

    End Sub
#End Region

#Region "Codigo Alta_ClienteRfcCredRango()"
    ''' <summary>
    ''' Stamps strFechaG, normalises the day count through Verifica_Dias, and then inserts the
    ''' client's row into RfcClientesCredRango.
    ''' </summary>
    Private Sub Alta_ClienteRfcCredRango()

        'se expresa el valor de la fecha y hora grabada en el registro
        strFechaG = Format(Now, "yyyyMMdd HH:mm:ss").ToString

        'Se valida el valor introducido a la frecuencia de dias
        Verifica_Dias()

        Try
            ' These are positional values. Day of week and frequency are stored as combo indexes,
            ' so reordering the items in either combo changes what existing rows mean.
            strCli = "INSERT INTO RfcClientesCredRango VALUES (" & PreparaStr(txtCli.Text) & "," _
                    & PreparaStr(txtRfc.Text) & "," _
                    & PreparaStr(strTabDiasF) & "," _
                    & PreparaStr(CmbDayOfWeek.SelectedIndex) & "," _
                    & PreparaStr(cmbFrecuencia.SelectedIndex) & "," _
                    & PreparaStr(strFechaG) & "," _
                    & PreparaStr(0) & ")"

            ' The statement reaches Actualiza_datosRfc through strDatos, in the same way as the
            ' PdvCli insert.
            dapCli.InsertCommand = New SqlCommand(strCli, cnnBDCli)

            strDatos = strCli
            Actualiza_datosRfc()

        Catch ex As Exception

        End Try
        Beep()

    End Sub
#End Region

#Region "Codigo Modificar_ClientePdv()"
    ''' <summary>
    ''' Rewrites every editable PdvCli column for the client whose key is in txtCli. The key itself
    ''' is never changed, and PdvCli_MaxCreDia is always reset to 0.
    ''' </summary>
    Private Sub Modificar_ClientePdv()

        Try
            ' Unlike the insert, the fiscal codes are trimmed after Mid, so a 4-character slice
            ' like "ABC " is saved as "ABC".
            strCli = "UPDATE PdvCli SET PdvCli_Nom = " & PreparaStr(txtNom.Text) _
                        & " ,PdvCli_Dom = " & PreparaStr(txtDom.Text) _
                        & " ,PdvCli_Col = " & PreparaStr(txtCol.Text) _
                        & " ,PdvCli_Ciu = " & PreparaStr(txtCiu.Text) _
                        & " ,PdvCli_Cp = " & PreparaStr(txtCp.Text) _
                        & " ,PdvCli_Email = " & PreparaStr(txtEma.Text) _
                        & " ,PdvCli_Tel = " & PreparaStr(txtTel.Text) _
                        & " ,PdvCli_Cel = " & PreparaStr(txtFax.Text) _
                        & " ,PdvCli_Vec = " & PreparaStr(strVecCli) _
                        & " ,PdvCli_StaCre = " & PreparaStr(strStaCre) _
                        & " ,PdvCli_MaxCreDia = " & PreparaStr(0) _
                        & " ,PdvCli_MaxCreMes = " & PreparaStr(decLimCreMes) _
                        & " ,PdvCli_Rfc = " & PreparaStr(txtRfc.Text) _
                        & " ,PdvCli_Rf = " & PreparaStr(cmbRegFis.SelectedIndex) _
                        & " ,PdvCli_RegFis = " & PreparaStr(Mid(cmbRegFis.SelectedItem, 1, 4).Trim) _
                        & " ,PdvCli_Uc = " & PreparaStr(cmbUsoCfdi.SelectedIndex) _
                        & " ,PdvCli_UsoCfdi = " & PreparaStr(Mid(cmbUsoCfdi.SelectedItem, 1, 4).Trim) _
                        & " ,PdvCli_TabIva = " & PreparaStr(intTabIva) _
                        & " ,PdvCli_CveCiu = " & PreparaStr(txtCiu.Text) _
                        & " ,PdvCli_Num = " & PreparaStr(txtNum.Text) _
                        & " ,PdvCli_Lin1 = " & PreparaStr(strLin1) _
                        & " ,PdvCli_Lin2 = " & PreparaStr(strLin2) _
                        & " ,PdvCli_Lin3 = " & PreparaStr(strLin3) _
                        & " ,PdvCli_Lin4 = " & PreparaStr(strLin4) _
                        & " WHERE PdvCli_Cve = " & PreparaStr(txtCli.Text)

            ' The update goes through dapCli.UpdateCommand and is passed on by text via strDatos.
            dapCli.UpdateCommand = New SqlCommand(strCli, cnnBDCli)

            strDatos = strCli
            Actualiza_datosPdv()


        Catch ex As Exception

        End Try
        Beep()

    End Sub
#End Region

#Region "Codigo Modificar_ClienteRfcCredRango()"
    ''' <summary>
    ''' Updates the RFC, day count, day of week and frequency for the client in txtCli. strFechaG is
    ''' not refreshed here, unlike in the insert path.
    ''' </summary>
    Private Sub Modificar_ClienteRfcCredRango()

        'Se valida el valor introducido a la frecuencia de dias
        Verifica_Dias()

        Try
            strCli = "UPDATE RfcClientesCredRango SET RfcClientesCredRango_ClaveRfc = " & PreparaStr(txtRfc.Text) _
                        & " ,RfcClientesCredRango_Dias = " & PreparaStr(strTabDiasF) _
                        & " ,RfcClientesCredRango_DoW = " & PreparaStr(CmbDayOfWeek.SelectedIndex) _
                        & " ,RfcClientesCredRango_Frecuencia = " & PreparaStr(cmbFrecuencia.SelectedIndex) _
                        & " WHERE RfcClientesCredRango_Cli = " & PreparaStr(txtCli.Text)

            dapCli.UpdateCommand = New SqlCommand(strCli, cnnBDCli)

            strDatos = strCli
            Actualiza_datosRfc()

        Catch ex As Exception

        End Try
        Beep()

    End Sub
#End Region

#Region "Codigo Verifica_Dias()"

    ''' <summary>
    ''' Copies TxbDiasF into strTabDiasF and turns an empty entry into "0". For example, "" becomes
    ''' "0" and "10" stays "10". Any other text, numeric or not, is kept as typed.
    ''' </summary>
    Private Sub Verifica_Dias()
        Try
            'Saber si el usuario introdujo un valor en la frecuancia de dias
            'para su consumo
            strTabDiasF = TxbDiasF.Text
        Catch ex As Exception
            ' If reading the control fails, the stored value falls back to "0", matching the empty
            ' case below.
            strTabDiasF = "0"
        End Try

        If strTabDiasF = "" Then
            strTabDiasF = "0"
        End If

    End Sub
#End Region

#Region "Codigo ctxtClaveIva_KeyDown()"
    ''' <summary>
    ''' Down or Enter looks up the tax key typed so far and moves on to the NIP field. This is the
    ''' path used for keys longer than one character.
    ''' </summary>
    Private Sub ctxtClaveIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClaveIva.KeyDown

        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            Call Leer_Iva()
            txtNip.Focus()
        End If

    End Sub
#End Region

#Region "Codigo ctxtClaveIva_TextChanged()"
    Private Sub ctxtClaveIva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtClaveIva.TextChanged

        ' The lookup fires automatically only when the text is exactly one character long. Setting
        ' the text from code, as the consult dialog handler does, triggers it as well.
        If Len(ctxtClaveIva.Text) = 1 Then
            Call Leer_Iva()
            txtNip.Focus()
        End If

    End Sub
#End Region

#Region "Codigo Leer_Iva()"
    ''' <summary>
    ''' Looks up the OpeIva row matching the key in ctxtClaveIva and shows its rate with two
    ''' decimals in lblIva, so 16 is shown as "16.00". The label is cleared first, so it stays blank
    ''' when no row matches. decIva, however, keeps its previous value in that case.
    ''' </summary>
    Private Sub Leer_Iva()

        Try
            lblIva.Text = ""
            ' The connection string is assigned on every call because the Finally block below
            ' disposes the connection each time.
            cnnBDOpeIvas.ConnectionString = modstrcnnBDOpe
            cnnBDOpeIvas.Open()

            strIvas = "SELECT * FROM OpeIva WHERE OpeIva_Clave = " & PreparaStr(ctxtClaveIva.Text)

            cmdIvas = New SqlCommand(strIvas, cnnBDOpeIvas)
            ' The adapter gets its own command with the same query text. The read below goes only
            ' through cmdIvas.
            dapIvas.SelectCommand = New SqlCommand(strIvas, cnnBDOpeIvas)
            darIvas = cmdIvas.ExecuteReader


            ' Only the first matching row is used.
            If darIvas.HasRows Then
                If darIvas.Read Then
                    ' Column 1 must be a SQL decimal type. Any other type throws, and the Catch
                    ' reports it in a message box.
                    decIva = darIvas.GetDecimal(1)
                    lblIva.Text = Format(decIva, "#0.00").ToString
                End If
            End If

        Catch ex As Exception
            ' Errors are shown to the user and not passed on, so the caller carries on with the
            ' label cleared.
            MessageBox.Show(ex.Message.ToString)
        Finally
            'Estas instrucciones se ejecutan siempre, ya sea que se genere o no una excepcion
            If cmdIvas IsNot Nothing Then cmdIvas.Dispose()
            ' The adapter and connection are released here whether or not the query succeeded.
            dapIvas.Dispose()
            If darIvas IsNot Nothing Then darIvas.Close()
            cnnBDOpeIvas.Close()
            cnnBDOpeIvas.Dispose()
        End Try

    End Sub
#End Region

#Region "Codigo ConsultarIvasToolStripMenuItem_Click()"
    Private Sub ConsultarIvasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarIvasToolStripMenuItem.Click

        ' The dialog is modal, and its choice is read back from the module-level modClaveIva after
        ' it closes.
        Dim f As New frmCxc_ConsultarIvas
        f.ShowDialog()

        ' modClaveIva is not cleared here. An empty value keeps the user in the key box. Otherwise
        ' the key is written to the box, which fires TextChanged, and focus moves to the NIP.
        If modClaveIva = "" Then
            ctxtClaveIva.Focus()
        Else
            ctxtClaveIva.Text = modClaveIva
            txtNip.Focus()
        End If

    End Sub
#End Region

#Region "Codigo txtNip_KeyDown()"
    ''' <summary>
    ''' On Enter or Down, an empty NIP sends focus to the weekly-invoice checkbox. A non-empty NIP
    ''' is left-padded with zeros to four characters in strNip, and focus stays put.
    ''' </summary>
    Private Sub txtNip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNip.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtNip.Text) = 0 Then
                chkFacSem.Focus()
            Else
                Try
                    strNip = txtNip.Text.Trim
                Catch ex As Exception
                    strNip = "0000"
                End Try
                ' For example, "7" becomes "0007". A value longer than four characters would give
                ' StrDup a negative count.
                strNip = StrDup(4 - Len(strNip), "0") & strNip

                ' An all-zero NIP, such as "0" or "00", is treated as no NIP and the box is
                ' cleared.
                If strNip = "0000" Then
                    txtNip.Text = ""
                End If
            End If
        End If

    End Sub
#End Region

#Region "Codigo txtNip_KeyPress()"
    Private Sub txtNip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNip.KeyPress
        ' Return, Tab and Escape are swallowed so they insert nothing. Digits and control
        ' characters such as Backspace pass through, and every other character is discarded below.
        If e.KeyChar = Chr(Keys.Return) Or e.KeyChar = Chr(Keys.Tab) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True   'Se salta los procesos del KeyPress
            Exit Sub
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            'Para prevenir que solo se puedan poner numeros.
        Else
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Codigo chkFacSem_CheckedChanged()"
    '\\\Datos cliente sin factura semanal
    Private Sub chkFacSem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFacSem.CheckedChanged

        ' Toggling the checkbox re-lays out the frequency controls through FacSem.
        FacSem()

    End Sub
#End Region

#Region "Codigo FacSem()"
    '\\\Datos cliente sin factura semanal
    Private Sub FacSem()

        ' Unchecked resets both combos to index 0 before hiding everything. Any visibility changes
        ' made by cmbFrecuencia_SelectedIndexChanged during that reset are therefore overridden by
        ' the hides that follow. Checked shows the layout for frequency index 0, which is the
        ' 7-day case.
        Select Case chkFacSem.Checked
            Case False
                cmbFrecuencia.SelectedIndex = 0
                CmbDayOfWeek.SelectedIndex = 0
                lblFrecuencia.Visible = False
                cmbFrecuencia.Visible = False
                LblDayofWeek.Visible = False
                CmbDayOfWeek.Visible = False
                LblDiasF.Visible = False
                TxbDiasF.Visible = False
                lblMsg.Visible = False
            Case True
                lblFrecuencia.Visible = True
                cmbFrecuencia.Visible = True
                LblDayofWeek.Visible = True
                CmbDayOfWeek.Visible = True
                LblDiasF.Visible = False
                TxbDiasF.Visible = False
                lblMsg.Visible = True
                lblMsg.Location = New System.Drawing.Point(275, 73)
                lblMsg.Text = "Consumos de 7 días"
            Case Else
        End Select

    End Sub
#End Region

#Region "Codigo cmbFrecuencia_SelectedIndexChanged()"
    ''' <summary>
    ''' bolVez suppresses exactly one change event and is cleared on every call, so only the first
    ''' change after bolVez is set leaves the layout untouched. Each index picks which inputs are
    ''' shown and where lblMsg sits.
    ''' </summary>
    Private Sub cmbFrecuencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrecuencia.SelectedIndexChanged

        If Not bolVez Then

            lblMsg.Visible = True
            Select Case cmbFrecuencia.SelectedIndex
                Case 0
                    LblDayofWeek.Visible = True
                    CmbDayOfWeek.Visible = True
                    LblDiasF.Visible = False
                    TxbDiasF.Visible = False
                    lblMsg.Location = New System.Drawing.Point(275, 73)
                    lblMsg.Text = "Consumos de 7 días"
                Case 1
                    LblDayofWeek.Visible = False
                    CmbDayOfWeek.Visible = False
                    LblDiasF.Visible = False
                    TxbDiasF.Visible = False
                    lblMsg.Location = New System.Drawing.Point(206, 73)
                    lblMsg.Text = "Consumos de 15 días"
                Case 2
                    LblDayofWeek.Visible = False
                    CmbDayOfWeek.Visible = False
                    LblDiasF.Visible = False
                    TxbDiasF.Visible = False
                    lblMsg.Location = New System.Drawing.Point(206, 73)
                    lblMsg.Text = "Consumos del mes anterior"
                ' Index 3 is the custom interval. It shows TxbDiasF and builds the message from
                ' its current text, which TxbDiasF_TextChanged keeps up to date afterwards.
                Case 3
                    LblDayofWeek.Visible = False
                    CmbDayOfWeek.Visible = False
                    LblDiasF.Visible = True
                    TxbDiasF.Visible = True
                    lblMsg.Location = New System.Drawing.Point(236, 73)
                    lblMsg.Text = "Cada " & TxbDiasF.Text & " días"
                Case Else
            End Select
        End If
        ' Cleared unconditionally, so later changes always update the layout.
        bolVez = False
    End Sub
#End Region

#Region "Codigo AltaIvasToolStripMenuItem_Click()"
    Private Sub AltaIvasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaIvasToolStripMenuItem.Click

        ' Opens the tax-rate entry dialog modally, then returns the user to the key box so a new
        ' key can be looked up.
        Dim f As New frmCxc_AltIva
        f.ShowDialog()
        ctxtClaveIva.Focus()

    End Sub
#End Region

#Region "Codigo TxbDiasF_TextChanged()"

    Private Sub TxbDiasF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxbDiasF.TextChanged

        ' This also rewrites lblMsg when the frequency is not index 3, whenever TxbDiasF changes.
        lblMsg.Text = "Cada " & TxbDiasF.Text & " días"

    End Sub

#End Region

#Region "Codigo Importar_Clientes()"

    ''' <summary>
    ''' Lets the user pick a CSV, counts its lines, asks for confirmation and then imports the rows.
    ''' Counts are shown as intKont - 1 because the first line is a header. For example, a 101-line
    ''' file is offered as 100 clients.
    ''' </summary>
    Private Sub Importar_Clientes()

        opfExplorador.Reset()
        opfExplorador.InitialDirectory = strPathDocs
        opfExplorador.Filter = "txt files (*.csv)|*.csv|All files (*.csv)|*.csv"
        opfExplorador.FilterIndex = 2
        opfExplorador.RestoreDirectory = True

        If opfExplorador.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The stream is opened only to confirm that the file is readable. It is closed at
            ' once, and the path in strTxt is reopened later by line-based file I/O.
            stmRuta = opfExplorador.OpenFile()

            If (stmRuta IsNot Nothing) Then

                strTxt = opfExplorador.FileName.Trim

                stmRuta.Close()

                Cursor.Current = Cursors.WaitCursor

                Calcular_registros()

                Cursor.Current = Cursors.Default


                ' intKont is 0 only for a completely empty file. A header-only file reaches the
                ' prompt offering 0 clients.
                If intKont = 0 Then
                    Beep()
                    MessageBox.Show("El archivo no tiene registros", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else

                    Respuesta = MessageBox.Show("Desea importar " & (intKont - 1).ToString & " clientes ? " & Chr(13) & Chr(13) _
                                         & "Este proceso: " & Chr(13) _
                                         & "1. Da de alta nuevos clientes." & Chr(13) _
                                         & "2. Actualiza nombre de clientes existentes." & Chr(13) & Chr(13) _
                                         & "Confirmar...", "Importar clientes...", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                    If Respuesta = vbYes Then

                        Registrar_Clientes()
                        ' intAlt counts only new inserts, so a run that only updated names shows
                        ' no final message.
                        If intAlt > 0 Then
                            Beep()
                            MessageBox.Show("Fueron registrados " & intAlt.ToString & " de " & (intKont - 1).ToString & " nuevos clientes", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                End If

            End If

        End If

    End Sub
#End Region

#Region "Codigo Calcular_registros()"

    ''' <summary>
    ''' Counts every line, header included, into intKont for the prompt and the final totals. File
    ''' number 1 is closed again here before Registrar_Clientes reuses it.
    ''' </summary>
    Private Sub Calcular_registros()

        Dim intArchivo As Integer = 1

        FileOpen(intArchivo, strTxt, OpenMode.Input)

        intKont = 0
        intPriReg = 0

        'Lectura del archivo para calcular el número de registros 
        Do Until EOF(intArchivo)
            strLinea = LineInput(intArchivo)

            intKont = intKont + 1

            'Para saber el numero original del primer registro
            If intPriReg = 0 Then
                intPriReg = 1
            End If

        Loop

        FileClose(intArchivo)

    End Sub
#End Region

#Region "Codigo Registrar_Clientes()"

    ''' <summary>
    ''' Reads the CSV again, skips its first line, and for each row adds the client or updates its
    ''' name in OpeCli. Only when that step reports no error does it go on to PdvCli, and then to
    ''' RfcClientesCredRango, depending on the connection flags. All three connections stay open for
    ''' the whole loop.
    ''' </summary>
    Private Sub Registrar_Clientes()

        Dim strCampo() As String
        Dim intArchivo As Integer = 1

        FileOpen(intArchivo, strTxt, OpenMode.Input)

        ' There is no Catch, so an exception in the loop is raised after the Finally block closes
        ' everything, and the activity log at the end is skipped.
        Try
        intAlt = 0
        intPriReg = 0

        'Conexion con la Base de Datos
        cnnBDCli.ConnectionString = modstrcnnBDOpe
        cnnBDCli.Open()

        cnnBDCliPdv.ConnectionString = modstrcnnBDPdv
        cnnBDCliPdv.Open()

        cnnBDCliRfc.ConnectionString = modstrcnnBDRfc
        cnnBDCliRfc.Open()

        Parametros_ProgressBar()
        ' The timestamp is taken once, so every row written in this run sees the same strFechaG.
        strFechaG = Format(Now, "yyyyMMdd HH:mm:ss").ToString

        Do Until EOF(intArchivo)

            ' The bar steps once per line read, including the header.
            PBar1.PerformStep()

            strLinea = LineInput(intArchivo)

            If intPriReg = 0 Then
                intPriReg = 1
            Else
                ' Fields are split on commas, with the client number in field 0 and the name in
                ' field 1.
                strCampo = Split(strLinea, ",", , CompareMethod.Binary)

                Try
                    strNumCli = strCampo(0).Trim
                    ' Pads the client number to five digits, so "42" becomes "00042" and an empty
                    ' field becomes "00000". A number longer than five characters makes StrDup
                    ' throw, which leaves it "" so the row is skipped below.
                    strNumCli = StrDup(5 - Len(strNumCli), "0") & strNumCli
                Catch ex As Exception
                    strNumCli = ""
                End Try


                Try
                    strNomCli = strCampo(1).Trim
                    'Para detectar algun tipo de caracteres extraños
                    strNomCli = Replace(strNomCli, ",", " ", , , CompareMethod.Binary)
                Catch ex As Exception
                    ' A row without a second field imports with an empty name.
                    strNomCli = ""
                End Try

                If strNumCli <> "" Then

                    'Alta en OpeCli si no existe, de lo contrario actualiza nombre
                    Leer_Cli2()
                    Alta_ClienteOpe()

                    'Alta en PdvCli si no existe, de lo contrario actualiza nombre
                    If mintCnxPdv = 1 AndAlso Not bolError Then
                        Leer_CliPdv2()
                        Alta_ClientePdv2()

                        'Alta en RfcClientesCredRango si no existe, de lo contrario actualiza nombre
                        If mintCnxRfc = 1 Then
                            Leer_CliRfc2()
                            Alta_ClienteRfc2()
                        End If
                    End If
                End If

            End If

        Loop

        PBar1.Visible = False

        Finally
        'Se cierra la conexion con la base de datos
        cnnBDCli.Close()
        cnnBDCli.Dispose()
        cnnBDCliPdv.Close()
        cnnBDCliPdv.Dispose()
        cnnBDCliRfc.Close()
        cnnBDCliRfc.Dispose()


        ' The import file is closed together with the connections, whether or not the loop
        ' finished.
        FileClose(intArchivo)
        End Try

        'Para saber si el usuario hizo consultas por tipo de consulta 
        strTipo = "A"

        'La actividad que realiza el usuario
        strActividad = "Alta: Se importaron " & intAlt.ToString & " nuevos clientes de " & (intKont - 1).ToString

        ' Records the import in the activity log using strTipo and strActividad, which were set
        ' just above.
        Registra_seguridad()

        Beep()

    End Sub
#End Region

#Region "Codigo Alta_ClienteOpe()"
    ''' <summary>
    ''' Relies on bolExisteCli having been set by Leer_Cli2 for strNumCli. bolError is reset first,
    ''' so the caller's check reflects only this row.
    ''' </summary>
    Private Sub Alta_ClienteOpe()
        bolError = False
        If bolExisteCli Then
            ' An existing client's name is updated only when the 31st character of modVecCxc is
            ' "1". Otherwise the row is left as is and does not count as new.
            If Mid(modVecCxc, 31, 1) = "1" Then
                Try
                    strClientes = "UPDATE OpeCli SET OpeCli_Nom = " & PreparaStr(strNomCli) & " WHERE OpeCli_Cve = " & PreparaStr(strNumCli)
                    dapClientes.UpdateCommand = New SqlCommand(strClientes, cnnBDCli)

                    strDatos = strClientes
                    Actualiza_datosOpe2()

                Catch ex As Exception

                End Try
            End If
        Else
            ' Positional insert with fixed defaults for every column the CSV does not provide.
            ' Only the number and name come from the file, and mRfcPubNa fills the second column.
            strClientes = "INSERT INTO OpeCli VALUES (" & PreparaStr(strNumCli) & "," _
            & PreparaStr(mRfcPubNa) & "," _
            & PreparaStr(strNomCli) & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("MXL") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr(StrDup(100, "0")) & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr(0) & "," _
            & PreparaStr(0) & "," _
            & PreparaStr(0) & "," _
            & PreparaStr(0) & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr(2) & "," _
            & PreparaStr(2) & "," _
            & PreparaStr(1) & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr("") & "," _
            & PreparaStr(2) & ")"

            dapClientes.InsertCommand = New SqlCommand(strClientes, cnnBDCli)

            strDatos = strClientes
            Actualiza_datosOpe2()
            ' Only a successful insert increments intAlt, which feeds the final "registrados"
            ' message and the activity log.
            If Not bolError Then intAlt = intAlt + 1
        End If
    End Sub
#End Region

End Class
End Namespace
