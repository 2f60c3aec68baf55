' Loads, inserts and updates a client's rows in the RfcClientes and RfcClientesCredRango tables,
' and reads the client's PdvCli row, moving values between those rows, the form's controls and
' shared form-level fields. Each reader opens cnnBDCli with a module connection string and runs a
' SELECT keyed on strCveX or txtCli.Text. It copies columns by ordinal position, sets an existence
' flag only when a row is read, and closes and disposes the objects in Finally. Writes go the
' other way: Asignar_Campos copies the controls into the str fields, the SQL text is built from
' them into strDatos, and Actualiza_datosRfc runs it on a freshly opened connection.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the RfcClientes row whose client key equals strCveX. bolExiCliRfc is
    ''' true only when a row was actually read, so callers can test it afterwards to decide between
    ''' insert and update.
    ''' </summary>
    Private Sub Leer_CliBdRfc()
        Try
            bolExiCliRfc = False
            'Abrir conexion con el servidor
            cnnBDCli.ConnectionString = modstrcnnBDRfc
            cnnBDCli.Open()
            strCli = "SELECT * FROM RfcClientes WHERE RfcClientes_Cli = " & PreparaStr(strCveX)
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            ' Each column is read by ordinal inside its own Try, so a NULL or non-string value
            ' blanks only that field and the rest of the row still loads.
            If darCli.HasRows AndAlso darCli.Read() Then
                Try
                    txtRfc.Text = darCli.GetString(1).Trim
                Catch ex As Exception
                    txtRfc.Text = ""
                End Try
                Try
                    txtNom.Text = darCli.GetString(3).Trim
                Catch ex As Exception
                    txtNom.Text = ""
                End Try
                Try
                    txtDom.Text = darCli.GetString(4).Trim
                Catch ex As Exception
                    txtDom.Text = ""
                End Try
                Try
                    txtCol.Text = darCli.GetString(5).Trim
                Catch ex As Exception
                    txtCol.Text = ""
                End Try
                Try
                    txtCiu.Text = darCli.GetString(9).Trim
                Catch ex As Exception
                    txtCiu.Text = ""
                End Try
                ' The label joins the city just read with strEdo, which this method does not set,
                ' so strEdo must already hold the state text. For example, city "LEON" and strEdo
                ' "GTO" give "LEON, GTO".
                lblCiu.Text = txtCiu.Text & ", " & strEdo
                Try
                    txtCp.Text = darCli.GetString(6).Trim
                Catch ex As Exception
                    txtCp.Text = ""
                End Try
                Try
                    txtTel.Text = darCli.GetString(7).Trim
                Catch ex As Exception
                    txtTel.Text = ""
                End Try
                Try
                    txtFax.Text = darCli.GetString(8).Trim
                Catch ex As Exception
                    txtFax.Text = ""
                End Try
                Try
                    txtEma.Text = darCli.GetString(14).Trim
                Catch ex As Exception
                    txtEma.Text = ""
                End Try
                Try
                    txtCC.Text = darCli.GetString(17).Trim
                Catch ex As Exception
                    txtCC.Text = ""
                End Try
                Try
                    txtFol.Text = darCli.GetString(10).Trim
                Catch ex As Exception
                    txtFol.Text = ""
                End Try
                Try
                    txtCur.Text = darCli.GetString(2).Trim
                Catch ex As Exception
                    txtCur.Text = ""
                End Try
                Try
                    strCveGpo = darCli.GetString(13).Trim
                Catch ex As Exception
                    strCveGpo = "000"
                End Try
                If Len(strGrupo) <> 3 Then
                    strCveGpo = "000"
                End If
                Try
                    txtNum.Text = darCli.GetString(15).Trim
                Catch ex As Exception
                    txtNum.Text = ""
                End Try
                Try
                    txtMun.Text = darCli.GetString(16).Trim
                Catch ex As Exception
                    txtMun.Text = ""
                End Try
                Try
                    txtCveSat.Text = darCli.GetString(34).Trim
                Catch ex As Exception
                    txtCveSat.Text = ""
                End Try
                Try
                    txtCtaBan.Text = darCli.GetString(35).Trim
                Catch ex As Exception
                    txtCtaBan.Text = ""
                End Try

                ' Keeps the account as loaded in mCtaBcoEmi before the user can edit txtCtaBan.
                mCtaBcoEmi = txtCtaBan.Text
                Try
                    strRegFis = darCli.GetString(26).Trim
                Catch ex As Exception
                    strRegFis = ""
                End Try
                ' strRegFis must be assigned first, because AsignarCmb_RegFis matches the combo
                ' items against it.
                AsignarCmb_RegFis()
                Try
                    ctxtClaveIva.Text = darCli.GetString(12).Trim
                Catch ex As Exception
                    ctxtClaveIva.Text = ""
                End Try
                ' Runs after ctxtClaveIva is filled, so Leer_Iva sees the loaded tax key.
                Leer_Iva()

                ' The first character of strGrupo drives the weekly-billing checkbox: "0" clears
                ' it, "1" sets it, and any other character leaves its current state unchanged.
                Select Case Mid$(strGrupo, 1, 1)
                    Case "0"
                        chkFacSem.Checked = False
                    Case "1"
                        chkFacSem.Checked = True
                End Select
                If chkFacSem.Checked Then
                    ' When checked, the second character of strGrupo is the day index. For
                    ' example, strGrupo "13…" selects CmbDayOfWeek item 3. A non-digit second
                    ' character makes CInt throw, and the outer Catch shows that error.
                    CmbDayOfWeek.SelectedIndex = CInt(Mid$(strGrupo, 2, 1))
                End If
                bolExiCliRfc = True
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the combo item whose first three characters equal strRegFis by selecting indexes 0
    ''' through 19 in turn. The last match wins, and with no match it falls back to index 0. The
    ''' combo must hold at least 20 items, because setting SelectedIndex past the end throws. Each
    ''' assignment also raises the combo's selection-changed event.
    ''' </summary>
    Private Sub AsignarCmb_RegFis()
        intRegFis = 0
        intI = 0
        Do
            cmbRegFis.SelectedIndex = intI
            If Mid(CType(cmbRegFis.SelectedItem, String), 1, 3) = strRegFis Then
                intRegFis = intI
            End If
            intI = intI + 1
        Loop While intI <= 19
        cmbRegFis.SelectedIndex = intRegFis
    End Sub
    ''' <summary>
    ''' Loads credit-range settings for strCveX into the frequency combo, the day-of-week combo and
    ''' the days box. Because it writes CmbDayOfWeek, it overrides the day Leer_CliBdRfc derived
    ''' from strGrupo when it runs afterwards.
    ''' </summary>
    Private Sub Leer_CliRfcCredRango()
        Try
            bolExiCliRfcCredRango = False
            cnnBDCli.ConnectionString = modstrcnnBDRfc
            cnnBDCli.Open()
            strCli = "SELECT * FROM RfcClientesCredRango WHERE RfcClientesCredRango_Cli = " & PreparaStr(strCveX)
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows AndAlso darCli.Read() Then
                Try
                    ' Column 4 is used directly as a combo index. A NULL or non-integer value
                    ' falls back to the first item.
                    cmbFrecuencia.SelectedIndex = darCli.GetInt32(4)
                Catch ex As Exception
                    cmbFrecuencia.SelectedIndex = 0
                End Try
                Try
                    CmbDayOfWeek.SelectedIndex = darCli.GetInt32(3)
                Catch ex As Exception
                    CmbDayOfWeek.SelectedIndex = 0
                End Try
                Try
                    ' Column 2 is read as a string; a NULL shows "0" instead of an empty box.
                    TxbDiasF.Text = darCli.GetString(2)
                Catch ex As Exception
                    TxbDiasF.Text = "0"
                End Try

                bolExiCliRfcCredRango = True
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same query as Leer_CliRfcCredRango, but it only sets the flag and leaves the controls alone.
    ''' A failed query also sets the flag, so the caller updates instead of inserting a second row.
    ''' </summary>
    Private Sub Existe_CliRfcCredRango()
        Try
            bolExiCliRfcCredRango = False
            cnnBDCli.ConnectionString = modstrcnnBDRfc
            cnnBDCli.Open()
            strCli = "SELECT * FROM RfcClientesCredRango WHERE RfcClientesCredRango_Cli = " & PreparaStr(strCveX)
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows AndAlso darCli.Read() Then
                bolExiCliRfcCredRango = True
            End If
        Catch exc As Exception
            ' Treating a failed query as an existing row is the rule described in the summary
            ' above.
            bolExiCliRfcCredRango = True
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            ' The Nothing check matters here because the Catch above allows the flow to reach
            ' Finally before any reader was created.
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Seeds the fields that Alta_CliRfc writes with a placeholder record: the RFC comes from
    ''' mRfcPubNa, the name is "RESERVADO", and every other text field is blank.
    ''' </summary>
    Private Sub Iniciar_VarRfc()
        strRfc = mRfcPubNa
        strNom = "RESERVADO"
        strDom = ""
        strCol = ""
        strCp = ""
        strTel = ""
        strCel = ""
        strEma = ""
        strCveCiu = ""
        strNum = ""
    End Sub
    ''' <summary>
    ''' Inserts by position with no column list, so the value order must follow the table's column
    ''' order. It lines up with the ordinals Leer_CliBdRfc reads: RFC at 1, name at 3, strCel at 8
    ''' (read back into txtFax), city at 9, group at 13, email at 14 and number at 15.
    ''' </summary>
    Private Sub Alta_CliRfc()
        strCli = "INSERT INTO RfcClientes VALUES (" _
            & PreparaStr(strCve) & "," & PreparaStr(strRfc) & "," _
            & PreparaStr("") & "," & PreparaStr(strNom) & "," _
            & PreparaStr(strDom) & "," & PreparaStr(strCol) & "," _
            & PreparaStr(strCp) & "," & PreparaStr(strTel) & "," _
            & PreparaStr(strCel) & "," & PreparaStr(strCveCiu) & "," _
            & PreparaStr("") & "," & PreparaStr("0") & "," _
            & PreparaStr(ctxtClaveIva.Text) & "," _
            & PreparaStr(strGrupo) & "," _
            & PreparaStr(strEma) & "," & PreparaStr(strNum) & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr("") & ")"

        ' The adapter command is assigned, but the statement is executed through strDatos by
        ' Actualiza_datosRfc on the next lines.
        dapCli.InsertCommand = New SqlCommand(strCli, cnnBDCli)
        strDatos = strCli
        Actualiza_datosRfc()
        Beep()
    End Sub
    ''' <summary>
    ''' Executes whatever SQL text is in strDatos, so callers must set strDatos immediately before
    ''' calling. Failures are shown in a message box rather than rethrown, so callers carry on after
    ''' a failed write.
    ''' </summary>
    Private Sub Actualiza_datosRfc()
        Try
            cnnBDCli.ConnectionString = modstrcnnBDRfc
            cnnBDCli.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCli)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub
    Private Sub Actualiza_datosRfc2()
        'Para actualizar o insertar en la tabla RfcClientes para hacer la replicacion entre DB
        'Se utiliza otra conexion porque ya se encuentra abierta una conexion en el frm principal
        Try
            ' cnnBDCliRfc is neither opened nor closed here; it must already be open when this
            ' runs.
            cmdDatos = New SqlCommand(strDatos, cnnBDCliRfc)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Saves the form's values into the existing RfcClientes row for txtCli.Text. The WHERE clause
    ''' uses txtCli.Text while the readers key on strCveX, so the two must hold the same client key.
    ''' </summary>
    Private Sub Actualizar_Rfc()
        'Este se usa para ligar la version 17 con la version 20 de los sistemas

        Dim bolStaSem As Boolean

        bolStaSem = True

        ' Refreshes the str fields from the controls first; the UPDATE below is built from those
        ' fields.
        Asignar_Campos()

        ' The type is derived from RFC length: a 12-character RFC gives "0" and any other length,
        ' such as 13, gives "1".
        If Len(strRfc) = 12 Then
            strTipo = "0"
        Else
            strTipo = "1"
        End If

        ' Each Case value is compared with the checkbox state, so the bolStaSem case matches when
        ' the box is checked.
        Select Case chkFacSem.Checked
            Case False
                ' por definir 000, 001, 002, 003, 004, 005, 006 --> Lun-Dom
                Mid$(strGrupo, 1, 1) = "000"
            Case bolStaSem
                ' Likewise only the first character becomes "1", which is the flag Leer_CliBdRfc
                ' reads back to tick the weekly-billing box.
                Mid$(strGrupo, 1, 1) = "100"
        End Select
        mintDiasCred = intDias
        '-------------------------------------------------
        'Para actualizar la tabla RfcClientes para hacer la replicacion entre DB
        Try
            ' The city is saved from lblCiu, which holds "city, state", while the city key gets
            ' the bare txtCiu text. Country values are fixed to "MEXICO" and "MEX".
            strCli = "UPDATE RfcClientes SET RfcClientes_ClaveRfc = " & PreparaStr(strRfc) _
            & " ,RfcClientes_Curp = " & PreparaStr(txtCur.Text) _
            & " ,RfcClientes_Nombre = " & PreparaStr(strNom) _
            & " ,RfcClientes_Domicilio = " & PreparaStr(strDom) _
            & " ,RfcClientes_Colonia = " & PreparaStr(strCol) _
            & " ,RfcClientes_Cp = " & PreparaStr(strCp) _
            & " ,RfcClientes_Telefono = " & PreparaStr(strTel) _
            & " ,RfcClientes_Fax = " & PreparaStr(strCel) _
            & " ,RfcClientes_ClaveCiudad = " & PreparaStr(strCveCiu) _
            & " ,RfcClientes_Folio = " & PreparaStr(txtFol.Text) _
            & " ,RfcClientes_Tipo = " & PreparaStr(strTipo) _
            & " ,RfcClientes_ClaveIva = " & PreparaStr(ctxtClaveIva.Text) _
            & " ,RfcClientes_Grupo = " & PreparaStr(strGrupo) _
            & " ,RfcClientes_Email = " & PreparaStr(strEma) _
            & " ,RfcClientes_Num = " & PreparaStr(strNum) _
            & " ,RfcClientes_Mun = " & PreparaStr(txtMun.Text) _
            & " ,RfcClientes_CC = " & PreparaStr(txtCC.Text) _
            & " ,RfcClientes_Ciudad = " & PreparaStr(lblCiu.Text) _
            & " ,RfcClientes_Pais = " & PreparaStr("MEXICO") _
            & " ,RfcClientes_Banco = " & PreparaStr(txtCveSat.Text) _
            & " ,RfcClientes_Cuenta = " & PreparaStr(txtCtaBan.Text) _
            & " ,RfcClientes_PaisSat = " & PreparaStr("MEX") _
            & " ,RfcClientes_RegFis = " & PreparaStr(strRegFis) _
            & " WHERE RfcClientes_Cli = " & PreparaStr(txtCli.Text)
            dapCli.UpdateCommand = New SqlCommand(strCli, cnnBDCli)

            strDatos = strCli
            ' Errors from the statement itself are reported inside Actualiza_datosRfc; the empty
            ' Catch here only absorbs failures while the text is built.
            Actualiza_datosRfc()
            Beep()
        Catch exc As Exception
        Finally
            dapCli.Dispose()
        End Try
        '-------------------------------------------------


    End Sub

    ''' <summary>
    ''' Copies the text boxes into the shared str fields used by the insert and update builders.
    ''' txtFax goes into strCel, which is why strCel is written to the Fax column.
    ''' </summary>
    Private Sub Asignar_Campos()
        Try
            strRfc = txtRfc.Text.Trim
        Catch ex As Exception
            strRfc = ""
        End Try
        Try
            strNom = txtNom.Text.Trim
        Catch ex As Exception
            strNom = ""
        End Try
        Try
            strDom = txtDom.Text.Trim
        Catch ex As Exception
            strDom = ""
        End Try
        Try
            strCol = txtCol.Text.Trim
        Catch ex As Exception
            strCol = ""
        End Try
        Try
            strCp = txtCp.Text.Trim
        Catch ex As Exception
            strCp = ""
        End Try
        Try
            strTel = txtTel.Text.Trim
        Catch ex As Exception
            strTel = ""
        End Try
        Try
            strCel = txtFax.Text.Trim
        Catch ex As Exception
            strCel = ""
        End Try
        Try
            strEma = txtEma.Text.Trim
        Catch ex As Exception
            strEma = ""
        End Try

        Try
            intRegFis = cmbRegFis.SelectedIndex
        Catch ex As Exception
            intRegFis = 0
        End Try
        Try
            ' Takes the first four characters of the selected item; if no item is selected the
            ' conversion fails and the code "601" is used instead.
            strRegFis = Mid(CType(cmbRegFis.SelectedItem, String), 1, 4)
        Catch ex As Exception
            strRegFis = "601"
        End Try
        Try
            strCveCiu = txtCiu.Text.Trim
        Catch ex As Exception
            strCveCiu = ""
        End Try
        Try
            strNum = txtNum.Text.Trim
        Catch ex As Exception
            strNum = ""
        End Try
    End Sub

    ''' <summary>
    ''' Opens the agent form modally and clears txtAge when it closes, so the agent must be entered
    ''' again after a new one is added.
    ''' </summary>
    Private Sub AltaDeAgentesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaDeAgentesToolStripMenuItem.Click
        Dim frmCxc_AltaAgente As New frmCxc_AltaAgente
        frmCxc_AltaAgente.ShowDialog()
        txtAge.Text = ""

    End Sub

    ''' <summary>
    ''' Reads the PdvCli row for txtCli.Text on the point-of-sale connection. The defaults are set
    ''' before the query, so strVecCli and strStaCre hold usable values even when no row exists or
    ''' the read fails.
    ''' </summary>
    Private Sub Leer_CliPdv()
        ' strVecCli defaults to 100 "0" characters, so positions 97–100 read below still yield
        ' "0000" when the column is missing.
        strVecCli = StrDup(100, "0")
        strStaCre = "0"
        Try
            bolExiCliPdv = False
            'Abrir conexion con el servidor
            cnnBDCli.ConnectionString = modstrcnnBDPdv
            cnnBDCli.Open()
            strCli = "SELECT * FROM PdvCli WHERE PdvCli_Cve = " & PreparaStr(txtCli.Text)
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows AndAlso darCli.Read() Then
                Try
                    strVecCli = darCli.GetString(9).Trim
                Catch ex As Exception
                    strVecCli = StrDup(100, "0")
                End Try
                Try
                    ' The last four characters of the 100-character string are the NIP. A shorter
                    ' stored string gives fewer characters, or an empty string, rather than an
                    ' error.
                    strNip = Mid$(strVecCli, 97, 4)
                Catch ex As Exception
                    strNip = "0000"
                End Try
                Try
                    strLin1 = darCli.GetString(11).Trim
                Catch ex As Exception
                    strLin1 = ""
                End Try
                Try
                    strLin2 = darCli.GetString(12).Trim
                Catch ex As Exception
                    strLin2 = ""
                End Try
                Try
                    strLin3 = darCli.GetString(13).Trim
                Catch ex As Exception
                    strLin3 = ""
                End Try
                Try
                    strLin4 = darCli.GetString(14).Trim
                Catch ex As Exception
                    strLin4 = ""
                End Try
                Try
                    strStaCre = darCli.GetString(15).Trim
                Catch ex As Exception
                    strStaCre = "0"
                End Try
                bolExiCliPdv = True
            End If
        Catch exc As Exception
            ' A read failure here is shown to the user.
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            ' darCli is only closed when it exists, so Finally is safe to reach after a failed
            ' open or a failed query.
            If darCli IsNot Nothing Then darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub

End Class
End Namespace
