' Audits the receivables data and shows the results on this form. Calcular_CliSalTotal reads
' totals and counts from the vwCdx and vwDoc views and writes them to labels. btnAud_Click asks
' for confirmation and then runs the audit chosen in cmbAud. Aud_1 and Aud_2 load the documents
' into davDoc2 through Cargar_Docs and check each row against CxcCdx over the shared connection
' cnnBDCxcSal. Each problem row is written to a text report on file number 1, which is shown when
' errors are found. Every routine sets ConnectionString and opens the connection itself, then
' closes and disposes it when done.
Namespace WelnoNo
Partial Public Class frmCxc_ConsultarAudCnt
    Inherits System.Windows.Forms.Form

    ' Variables a nivel de módulo.   

    Private Sub Calcular_CliSalTotal()
        ' The connection string is assigned before every Open, because each routine closes and
        ' disposes the connection when it finishes.
        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        ' SUM returns DBNull when the view has no rows, so the total becomes zero. A failed query
        ' also leaves zero, so a failure and an empty view look the same.
        strSum = "SELECT SUM(aDeb) FROM vwCdx "
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try

        strSum = "SELECT SUM(aHab) FROM vwCdx "
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decAbo = 0
            Else
                decAbo = objVal
            End If
        Catch ex As Exception
            decAbo = 0
        End Try

        ' The balance is debits minus credits. For example, 1500.00 of debits and 400.00 of
        ' credits give 1100.00. A failed sum counts as zero here.
        decSalTot = decCar - decAbo

        ' decCar is reused as a plain counter from here on, because the balance is already held in
        ' decSalTot. COUNT(aDoc) skips rows whose aDoc is null.
        strSum = "SELECT COUNT(aDoc) FROM vwDoc"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try
        lblDoc.Text = decCar.ToString

        strSum = "SELECT COUNT(aCve) FROM vwCdx"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try
        lblMov.Text = decCar.ToString

        ' DISTINCT counts each client once, however many documents the client has.
        strSum = "SELECT COUNT(DISTINCT aCli) FROM vwDoc"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
        Try
            Dim objVal As Object = cmdSum.ExecuteScalar
            If IsDBNull(objVal) Then
                decCar = 0
            Else
                decCar = objVal
            End If
        Catch ex As Exception
            decCar = 0
        End Try
        lblCliTot.Text = decCar.ToString

        ' Only the balance gets thousands separators. For example, 1234567.5 is shown as
        ' "1,234,567.50".
        lblSalTot.Text = Format(decSalTot, "#,##0.00")

        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
    End Sub

    ''' <summary>
    ''' Indexes 0 to 5 each pick one audit. Any other index, including -1 when nothing is selected,
    ''' matches no Case and does nothing. Button2 (No) is the default button, so pressing Enter
    ''' cancels the audit.
    ''' </summary>
    Private Sub btnAud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAud.Click
        Select Case cmbAud.SelectedIndex
            Case 0
                Beep()
                Respuesta = MessageBox.Show("El sistema verificará que el importe de cada documento," & Chr(13) & _
                    "sea igual al del cargo en el cardex." & Chr(13), _
                    "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Aud_1()
                    Exit Sub
                Else
                    Exit Sub
                End If
            Case 1
                Beep()
                Respuesta = MessageBox.Show("El sistema verificará que cada documento tenga" & Chr(13) & _
                     "al menos un cargo en cardex." & Chr(13), _
                     "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Aud_2()
                    Exit Sub
                Else
                    Exit Sub
                End If
            Case 2
                Beep()
                Respuesta = MessageBox.Show("El sistema verificará que para cada movimiento de cardex" & Chr(13) & _
                   "exista al menos un cargo en cardex." & Chr(13), _
                   "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Aud_3()
                    Exit Sub
                Else
                    Exit Sub
                End If
            Case 3
                Beep()
                Respuesta = MessageBox.Show("El sistema verificará que para cada documento y " & Chr(13) & _
                   "movimiento de cardex, exista el cliente." & Chr(13), _
                   "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Aud_4()
                    Exit Sub
                Else
                    Exit Sub
                End If
            Case 4
                Beep()
                Respuesta = MessageBox.Show("El sistema verificará que el saldo de Cuentas por Cobrar" & Chr(13) & _
                 "sea igual al de su auxiliar en Contabilidad." & Chr(13), _
                 "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Aud_5()
                    Exit Sub
                Else
                    Exit Sub
                End If
            Case 5
                Beep()
                Respuesta = MessageBox.Show("El sistema verificará que el saldo total de Cuentas por Cobrar" & Chr(13) & _
               "sea igual al saldo total en Contabilidad." & Chr(13), _
               "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Respuesta = vbYes Then
                    Aud_6()
                    Exit Sub
                Else
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reports each document whose amount aImp differs from the sum of its debits in CxcCdx.
    ''' </summary>
    Private Sub Aud_1()
        ' strDoc2 must be set before Cargar_Docs runs, because the loop below reads the loaded
        ' rows through davDoc2.
        strDoc2 = "SELECT * FROM vwDoc "
        Cargar_Docs()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        ' The Finally block closes file 1 and the connection even if the loop or the report
        ' display throws.
        Try

        strTxt = "AuditarCxc1.txt"
        ' The report goes to a SierraDocs folder at the root of the current drive. For example,
        ' with CurDir "C:\App" the path is "C:\SierraDocs\AuditarCxc1.txt".
        strArch = Mid(CurDir, 1, 2) & "\SierraDocs\" & strTxt
        Try
            ' The old report is deleted first. If it does not exist, the error is ignored.
            Kill(strArch)
        Catch ex As Exception
        End Try

        FileOpen(1, strArch, OpenMode.Output)
        ' bolStatus is False until the first mismatch is found. It controls both the one-time
        ' report header and the final message.
        bolStatus = False

        ' The row count is placed in intMax before the progress bar is set up. The loop then steps
        ' the bar once per row.
        intMax = davDoc2.Count
        Call Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor
        intErr = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            ' Moving the grid to row intI keeps the grid in step with the loop. Values are then
            ' read from davDoc2 at that same index.
            grdDoc2.CurrentRowIndex = intI

            Try
                ' A null or missing key makes Trim throw, and the key becomes "". The query then
                ' looks for an empty key.
                strClave = davDoc2(grdDoc2.CurrentRowIndex)("aCve").Trim
            Catch ex As Exception
                strClave = ""
            End Try

            Try
                decSalDoc = davDoc2(grdDoc2.CurrentRowIndex)("aImp")
            Catch ex As Exception
                decSalDoc = 0
            End Try

            'Obtener la sCantidad de cargos 
            strSum = "SELECT SUM(CxcCdx_Deb) " & _
                    "FROM CxcCdx " & _
                    "WHERE CxcCdx_Cve = " & PreparaStr(strClave)
            ' The document key is joined into the SQL text through PreparaStr. A document with no
            ' cardex rows gets DBNull and is treated as having 0 of debits.
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
            Try
                Dim objVal As Object = cmdSum.ExecuteScalar
                If IsDBNull(objVal) Then
                    decCar = 0
                Else
                    decCar = objVal
                End If
            Catch ex As Exception
                decCar = 0
            End Try

            ' The comparison is exact. For example, a document of 500.00 with debits of 300.00 and
            ' 150.00 (total 450.00) is reported. A document of 500.00 with no cardex rows is also
            ' reported.
            If decSalDoc <> decCar Then
                ' The three header lines are written once, just before the first mismatched
                ' document.
                If bolStatus = False Then
                    strLinea = "DOCUMENTOS QUE SU IMPORTE NO COINCIDE CON EL IMPORTE DEL CARGO EN EL CARDEX"
                    Print(1, strLinea) : PrintLine(1)

                    strLinea = " "
                    Print(1, strLinea) : PrintLine(1)

                    strLinea = "DOCUMENT ---FECHA-- ---IMPORTE-- ---CARGOS--- -CLI- NOMBRE DEL CLIENTE--"
                    Print(1, strLinea) : PrintLine(1)
                End If
                bolStatus = True

                Try
                    datFecha = CDate(davDoc2(grdDoc2.CurrentRowIndex)("aFec"))
                Catch ex As Exception
                    ' If the date cannot be read, today's date is printed instead, so the report
                    ' line is still written.
                    datFecha = Today.Date
                End Try

                Try
                    strCveCli = davDoc2(grdDoc2.CurrentRowIndex)("aCli").trim
                Catch ex As Exception
                    ' If the client code cannot be read, "00000" is printed in its place.
                    strCveCli = "00000"
                End Try

                Try
                    strNomCli = davDoc2(grdDoc2.CurrentRowIndex)("aNom").trim
                Catch ex As Exception
                    strNomCli = ""
                End Try

                Try
                    strDoc = davDoc2(grdDoc2.CurrentRowIndex)("aDoc").trim
                Catch ex As Exception
                    strDoc = ""
                End Try

                strSalDoc = Format(decSalDoc, "##0.00").ToString.Trim
                ' Each amount is padded on the left to 12 characters to fill the ---IMPORTE--
                ' column. For example, "450.00" has 6 characters, so 6 spaces are added. The
                ' longest amount that fits is 999999999.00.
                strSalDoc = StrDup(12 - Len(strSalDoc), " ") & strSalDoc
                strCar = Format(decCar, "##0.00").ToString.Trim
                strCar = StrDup(12 - Len(strCar), " ") & strCar

                ' The fields are written in the same order as the header: document, date, amount,
                ' debits, client, and name.
                strLinea = ""
                strLinea = strLinea & strDoc & " "
                strLinea = strLinea & datFecha.ToShortDateString & " "
                strLinea = strLinea & strSalDoc & " "
                strLinea = strLinea & strCar & " "
                strLinea = strLinea & strCveCli & " "
                ' The client name is cut to its first 20 characters.
                strLinea = strLinea & Mid(strNomCli, 1, 20)

                Print(1, strLinea) : PrintLine(1)
                intErr += 1
            End If
        Next intI

        Cursor.Current = Cursors.Default
        PBar1.Visible = False

        ' The file is closed here so the report is complete before Exhibe_ArchivoTxt shows it.
        FileClose(1)
        Beep()

        If bolStatus = True Then
            MessageBox.Show("Fin de auditoría..." & Chr(13) & _
                    "Se encontraron " & intErr.ToString & _
                    " documentos con error.", "Errores en Auditoría...", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            ' When nothing was reported, the message gives the total number of documents audited.
            MessageBox.Show("Fin de auditoría..." & Chr(13) & _
                  "Los " & davDoc2.Count.ToString & _
                  " documentos auditados son correctos.", "Auditoría Ok...", _
                  MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        Finally
        FileClose(1)
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reports each document that has no CxcCdx row with nature "0" for its key.
    ''' </summary>
    Private Sub Aud_2()
        ' The same document set as in Aud_1 is reloaded, so this audit always works on current
        ' data.
        strDoc2 = "SELECT * FROM vwDoc "
        Cargar_Docs()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()
        Try

        ' This audit uses its own report file, so it does not overwrite the report from Aud_1.
        strTxt = "AuditarCxc2.txt"
        strArch = Mid(CurDir, 1, 2) & "\SierraDocs\" & strTxt
        Try
            Kill(strArch)
        Catch ex As Exception
        End Try

        FileOpen(1, strArch, OpenMode.Output)
        bolStatus = False

        intMax = davDoc2.Count
        Call Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor
        intErr = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            grdDoc2.CurrentRowIndex = intI

            Try
                strClave = davDoc2(grdDoc2.CurrentRowIndex)("aCve").Trim
            Catch ex As Exception
                strClave = ""
            End Try

            Try
                decSalDoc = davDoc2(grdDoc2.CurrentRowIndex)("aImp")
            Catch ex As Exception
                decSalDoc = 0
            End Try

            'Obtener la mCatidad de cargos en la tabla; 0 = debe
            strSum = "SELECT COUNT(CxcCdx_Cve) " & _
                    "FROM CxcCdx " & _
                    "WHERE CxcCdx_Cve = " & PreparaStr(strClave) & " AND " & _
                         "CxcCdx_Nat = " & PreparaStr("0")
            ' Only the number of matching rows matters here, not their amounts. One or more rows
            ' means the document passes.
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxcSal)
            Try
                Dim objVal As Object = cmdSum.ExecuteScalar
                If IsDBNull(objVal) Then
                    intKont = 0
                Else
                    intKont = objVal
                End If
            Catch ex As Exception
                intKont = 0
            End Try

            ' A failed count query also leaves intKont at 0, so that document is listed as missing
            ' its debit.
            If intKont = 0 Then
                If bolStatus = False Then
                    strLinea = "DOCUMENTOS QUE NO TIENEN 1 REGISTRO DE CARGO EN EL CARDEX"
                    Print(1, strLinea) : PrintLine(1)
                    strLinea = " "
                    Print(1, strLinea) : PrintLine(1)
                    ' This header has no debits column, because no amounts are summed in this
                    ' audit.
                    strLinea = "DOCUMENT ---FECHA-- ---IMPORTE-- -CLI- NOMBRE DEL CLIENTE--"
                    Print(1, strLinea) : PrintLine(1)
                End If
                bolStatus = True

                Try
                    datFecha = CDate(davDoc2(grdDoc2.CurrentRowIndex)("aFec"))
                Catch ex As Exception
                    datFecha = Today.Date
                End Try

                Try
                    strCveCli = davDoc2(grdDoc2.CurrentRowIndex)("aCli").trim
                Catch ex As Exception
                    strCveCli = "00000"
                End Try

                Try
                    strNomCli = davDoc2(grdDoc2.CurrentRowIndex)("aNom").trim
                Catch ex As Exception
                    strNomCli = ""
                End Try

                Try
                    strDoc = davDoc2(grdDoc2.CurrentRowIndex)("aDoc").trim
                Catch ex As Exception
                    strDoc = ""
                End Try

                ' The amount is padded to 12 characters the same way as in Aud_1, to line up under
                ' ---IMPORTE--.
                strSalDoc = Format(decSalDoc, "##0.00").ToString.Trim
                strSalDoc = StrDup(12 - Len(strSalDoc), " ") & strSalDoc
                strLinea = ""
                strLinea = strLinea & strDoc & " "
                strLinea = strLinea & datFecha.ToShortDateString & " "
                strLinea = strLinea & strSalDoc & " "
                strLinea = strLinea & strCveCli & " "
                strLinea = strLinea & Mid(strNomCli, 1, 20)

                Print(1, strLinea) : PrintLine(1)
                intErr += 1
            End If
        Next intI

        Cursor.Current = Cursors.Default
        PBar1.Visible = False

        FileClose(1)
        Beep()

        ' bolStatus is True only if at least one document was written to the report.
        If bolStatus = True Then
            MessageBox.Show("Fin de auditoría..." & Chr(13) & _
                    "Se encontraron " & intErr.ToString & _
                    " documentos con error.", "Errores en Auditoría...", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            MessageBox.Show("Fin de auditoría..." & Chr(13) & _
                  "Los " & davDoc2.Count.ToString & _
                  " documentos auditados son correctos.", "Auditoría Ok...", _
                  MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        Finally
        ' The Finally block runs even when the audit ends early with an error.
        FileClose(1)
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()
        End Try
    End Sub

End Class
End Namespace
