' Runs audit passes over rows loaded into davDoc2 and writes the failures to text reports. Aud_3
' checks that each Cardex movement from vwCdx has exactly one CxcDoc document. Aud_4 checks that
' Leer_Cli finds the client of each document in vwDoc, then of each movement in vwCdx. Every pass
' follows the same sequence: set strDoc2 and call Cargar_Docs, open the shared connections,
' recreate a report under \SierraDocs on the current drive as file number 1, walk every row while
' stepping the progress bar, write a header once and one fixed-width line per failing row, then
' show a summary box and close everything. State lives in shared form fields, and each pass resets
' bolStatus and intErr before its loop.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ConsultarAudCnt
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Variables "

#End Region

#Region " Auditoría 3 "

    ''' <summary>
    ''' Reports Cardex movements whose key does not match exactly one CxcDoc document, writing them
    ''' to AuditarCxc3.txt and showing that file when any are found.
    ''' </summary>
    Private Sub Aud_3()
        ' The query goes into the shared strDoc2 before Cargar_Docs runs; the loop below then
        ' reads its rows from davDoc2.
        strDoc2 = "SELECT * FROM vwCdx "
        Cargar_Docs()

        ' The connection string is assigned before every Open because this shared connection is
        ' closed and disposed at the end of each pass.
        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        'Esta pasada compara los abonos y cargos con la tabla CxcDoc
        strTxt = "AuditarCxc3.txt"
        ' The path is the drive of the current directory plus a fixed folder, e.g. a current
        ' directory of C:\Apps\Cxc gives C:\SierraDocs\AuditarCxc3.txt.
        strArch = Mid(CurDir(), 1, 2) + "\SierraDocs\" + strTxt ' Set file name.
        Try
            ' Deletes the previous report; the error raised when no file exists is swallowed so a
            ' first run still proceeds.
            Kill(strArch) ' Borra archivo existente.
        Catch ex As Exception
        End Try
        ' File number 1 is used by every Print, PrintLine and FileClose below, so no other file
        ' may hold that number while the pass runs.
        FileOpen(1, strArch, OpenMode.Output) ' Abre archivo de salida
        ' If anything in the loop fails, the handler below closes the report and the connection
        ' before rethrowing, so neither is left open.
        Try

        ' bolStatus stays False until the first failing row; it decides whether the header is
        ' written and which summary box appears.
        bolStatus = False

        intMax = davDoc2.Count ' Números de documentos
        ' intMax is set first so the progress bar can be sized to one step per row.
        Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor

        intErr = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            ' Moving the grid's current row makes the reads below, which index by CurrentRowIndex,
            ' pick up row intI.
            grdDoc2.CurrentRowIndex = intI

            ' Each column is read in its own Try so a null or unreadable value falls back to a
            ' default instead of aborting the pass.
            Try
                strClave = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCve").Trim
            Catch ex As Exception
                strClave = ""
            End Try
            Try
                decCar = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aDeb")
            Catch ex As Exception
                decCar = 0
            End Try
            Try
                decAbo = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aHab")
            Catch ex As Exception
                decAbo = 0
            End Try

            ' PreparaStr turns the key into the literal appended to the query text.
            strSum = "SELECT COUNT(CxcDoc_Cve) FROM CxcDoc WHERE CxcDoc_Cve = " + PreparaStr(strClave)

            cmdSum = New SqlCommand(strSum, cnnBDCxcSal)
            Try
                ' ExecuteScalar returns the single count; a DBNull or any query failure is treated
                ' as zero matches.
                Dim objVal As Object = cmdSum.ExecuteScalar
                If IsDBNull(objVal) Then
                    intKont = 0
                    Exit Try
                Else
                    intKont = CInt(objVal)
                End If
            Catch ex As Exception
                intKont = 0
            End Try


            ' Only a count of exactly one passes: a key with no document gives 0 and a key found
            ' twice gives 2, and both are reported with that number in the N column.
            If intKont = 1 Then
                'No hay error 
            Else
                'Hay error

                If Not bolStatus Then
                    ' The title and column header are written only before the first error, so the
                    ' report has one heading however many rows fail.
                    strLinea = "MOVIMIENTO DE CARDEX QUE NO TIENE DOCUMENTO"
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = " "
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = "REGISTRO DOCUMENT ---FECHA-- ---CARGO---- ---ABONO---- N -CLI- NOMBRE DEL CLIENTE--"
                    Print(1, strLinea)
                    PrintLine(1)
                End If

                bolStatus = True

                ' Date, concept, client and name are fetched only for failing rows, each with its
                ' own default when the value cannot be read.
                Try
                    datFecha = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aFec")
                Catch ex As Exception
                    datFecha = Today.Date
                End Try

                Try
                    strCon = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCon").ToString.Trim
                Catch ex As Exception
                    strCon = "00000000"
                End Try

                Try
                    strCveCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCli").trim
                Catch ex As Exception
                    strCveCli = "00000"
                End Try
                Try
                    strNomCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aNom").trim
                Catch ex As Exception
                    strNomCli = ""
                End Try
                Try
                    strDoc = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aDoc").trim
                Catch ex As Exception
                    strDoc = ""
                End Try

                ' Fields are right-aligned with leading spaces, the concept to 8 characters and
                ' amounts to 12; e.g. a charge of 1234.5 formats as 1234.50 and gets five spaces
                ' in front.
                strCon = StrDup(8 - Len(strCon), " ") + strCon
                strSalDoc = Format$(decSalDoc, "##0.00").ToString.Trim
                strSalDoc = StrDup(12 - Len(strSalDoc), " ") + strSalDoc
                strCar = Format$(decCar, "##0.00").ToString.Trim
                strCar = StrDup(12 - Len(strCar), " ") + strCar
                strAbo = Format$(decAbo, "##0.00").ToString.Trim
                strAbo = StrDup(12 - Len(strAbo), " ") + strAbo

                strLinea = ""
                strLinea += strCon + " "
                strLinea += strDoc + " "
                strLinea += datFecha.ToShortDateString + " "
                strLinea += strCar + " "
                strLinea += strAbo + " "
                strLinea += intKont.ToString + " "
                strLinea += strCveCli + " "
                ' The client name is cut to its first 20 characters to fit the last column.
                strLinea += Mid(strNomCli, 1, 20)

                Print(1, strLinea)
                PrintLine(1)

                ' intErr counts the failing rows for the summary message.
                intErr = intErr + 1
            End If
        Next intI 'Movimientos de cardex
        Catch ex As Exception
            FileClose(1)
            cnnBDCxcSal.Close()
            Throw
        End Try

        Cursor.Current = Cursors.Default
        PBar1.Visible = False


        ' The report is closed before Exhibe_ArchivoTxt runs, so everything written has been
        ' flushed to the file when it is shown.
        FileClose(1)
        Beep()
        ' The report is displayed only when at least one row failed; otherwise only the number of
        ' audited movements is shown.
        If bolStatus Then
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Se encontraron " + intErr.ToString + " movimientos con error.", _
             "Errores en Auditoría...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Los " + davDoc2.Count.ToString + " movimientos auditados son correctos.", _
             "Auditoría Ok...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        End If
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()


    End Sub 'Aud_3

#End Region

#Region " Auditoría 4 "

    ''' <summary>
    ''' Runs two client checks in sequence: documents from vwDoc into AuditarCxc4.txt, then Cardex
    ''' movements from vwCdx into AuditarCxc5.txt, each reporting rows whose client Leer_Cli does
    ''' not find.
    ''' </summary>
    Private Sub Aud_4()

        strDoc2 = "SELECT * FROM vwDoc "
        Cargar_Docs()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        ' A second connection, cnnBDOpe, is opened alongside for this pass and is closed with the
        ' first in both the normal and the error path.
        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()


        'Esta pasada compara los documentos
        'Compara solo de Cxc hacia Cnt
        strTxt = "AuditarCxc4.txt"
        strArch = Mid(CurDir(), 1, 2) + "\SierraDocs\" + strTxt ' Set file name.
        Try
            Kill(strArch) ' Borra archivo existente.
        Catch ex As Exception
        End Try
        FileOpen(1, strArch, OpenMode.Output) ' Abre archivo de salida
        Try

        bolStatus = False

        intMax = davDoc2.Count ' Números de documentos
        Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor

        intErr = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            grdDoc2.CurrentRowIndex = intI

            Try
                strClave = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCve").Trim
            Catch ex As Exception
                strClave = ""
            End Try
            Try
                ' aImp fills decSalDoc, which becomes the IMPORTE column of this report.
                decSalDoc = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aImp")
            Catch ex As Exception
                decSalDoc = 0
            End Try
            Try
                strCveCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCli").Trim
            Catch ex As Exception
                strCveCli = ""
            End Try

            ' strCveCli is set before Leer_Cli is called, and the result of the lookup is read
            ' from bolExisteCli.
            Leer_Cli()
            If bolExisteCli Then
                'Todo va bien
            Else
                'Hay Error

                If Not bolStatus Then
                    ' As in Aud_3, the heading is written once, just before the first missing
                    ' client.
                    strLinea = "CLIENTES QUE NO EXISTEN EN DOCUMENTOS"
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = " "
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = "DOCUMENT ---FECHA-- ---IMPORTE-- ---CARGOS--- ---ABONOS--- -CLI- NOMBRE DEL CLIENTE--"
                    Print(1, strLinea)
                    PrintLine(1)
                End If

                bolStatus = True

                Try
                    datFecha = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aFec")
                Catch ex As Exception
                    datFecha = Today.Date
                End Try
                Try
                    strNomCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aNom").trim
                Catch ex As Exception
                    strNomCli = ""
                End Try
                Try
                    strDoc = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aDoc").trim
                Catch ex As Exception
                    strDoc = ""
                End Try

                strSalDoc = Format$(decSalDoc, "##0.00").ToString.Trim
                strSalDoc = StrDup(12 - Len(strSalDoc), " ") + strSalDoc
                strCar = Format$(decCar, "##0.00").ToString.Trim
                strCar = StrDup(12 - Len(strCar), " ") + strCar
                strAbo = Format$(decAbo, "##0.00").ToString.Trim
                strAbo = StrDup(12 - Len(strAbo), " ") + strAbo

                strLinea = ""
                ' This line has no concept column; it starts with the document, then the date and
                ' the three 12-character amounts.
                strLinea += strDoc + " "
                strLinea += datFecha.ToShortDateString + " "
                strLinea += strSalDoc + " "
                strLinea += strCar + " "
                strLinea += strAbo + " "
                strLinea += strCveCli + " "
                strLinea += Mid(strNomCli, 1, 20)

                Print(1, strLinea)
                PrintLine(1)

                intErr = intErr + 1

            End If
        Next intI
        Catch ex As Exception
            FileClose(1)
            cnnBDCxcSal.Close()
            cnnBDOpe.Close()
            ' Throw rethrows the original exception, so if the first pass fails the second pass
            ' never runs.
            Throw
        End Try

        Cursor.Current = Cursors.Default
        PBar1.Visible = False

        FileClose(1)
        Beep()
        If bolStatus Then
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Se encontraron " + intErr.ToString + " documentos con error.", _
             "Errores en Auditoría...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Los " + davDoc2.Count.ToString + " documentos auditados son correctos.", _
             "Auditoría Ok...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        End If
        ' Both connections are closed and disposed here before the second pass reopens them with
        ' freshly assigned connection strings.
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()

        cnnBDOpe.Close()
        cnnBDOpe.Dispose()

        '======================================
        ' Esta pasada revisa que los clientes
        ' de los movimientos del Cardex existan
        strDoc2 = "SELECT * FROM vwCdx "
        ' The second pass reloads davDoc2 from vwCdx and repeats the same structure, reusing file
        ' number 1 and resetting bolStatus and intErr.
        Cargar_Docs()

        cnnBDCxcSal.ConnectionString = modstrcnnBDCxc
        cnnBDCxcSal.Open()

        cnnBDOpe.ConnectionString = modstrcnnBDOpe
        cnnBDOpe.Open()

        strTxt = "AuditarCxc5.txt"
        strArch = Mid(CurDir(), 1, 2) + "\SierraDocs\" + strTxt ' Set file name.
        Try
            Kill(strArch) ' Borra archivo existente.
        Catch ex As Exception
        End Try
        FileOpen(1, strArch, OpenMode.Output) ' Abre archivo de salida
        Try

        bolStatus = False

        intMax = davDoc2.Count ' Números de documentos
        Parametros_ProgressBar()

        Cursor.Current = Cursors.WaitCursor

        intErr = 0
        For intI = 0 To davDoc2.Count - 1
            PBar1.PerformStep()
            grdDoc2.CurrentRowIndex = intI

            Try
                strClave = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCve").Trim
            Catch ex As Exception
                strClave = ""
            End Try
            Try
                decCar = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aDeb")
            Catch ex As Exception
                decCar = 0
            End Try
            Try
                decAbo = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aHab")
            Catch ex As Exception
                decAbo = 0
            End Try
            Try
                strCveCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCli").Trim
            Catch ex As Exception
                strCveCli = ""
            End Try

            ' The same client lookup as the first pass, now applied to the client of each Cardex
            ' movement.
            Leer_Cli()
            If bolExisteCli Then
                'Todo va bien
            Else
                'Hay Error

                If Not bolStatus Then
                    strLinea = "CLIENTES QUE NO EXISTEN EN CARDEX"
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = " "
                    Print(1, strLinea)
                    PrintLine(1)

                    strLinea = "REGISTRO DOCUMENTO ---FECHA-- ---CARGO---- ---ABONO---- -CLI- NOMBRE DEL CLIENTE--"
                    Print(1, strLinea)
                    PrintLine(1)
                End If

                bolStatus = True

                Try
                    datFecha = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aFec")
                Catch ex As Exception
                    datFecha = Today.Date
                End Try
                Try
                    strCon = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCon").ToString.Trim
                Catch ex As Exception
                    strCon = "00000000"
                End Try
                Try
                    strCveCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aCli").trim
                Catch ex As Exception
                    strCveCli = "00000"
                End Try

                Try
                    strNomCli = davDoc2.Item(grdDoc2.CurrentRowIndex).Item("aNom").trim
                Catch ex As Exception
                    strNomCli = ""
                End Try

                strCon = StrDup(8 - Len(strCon), " ") + strCon
                strSalDoc = Format$(decSalDoc, "##0.00").ToString.Trim
                strSalDoc = StrDup(12 - Len(strSalDoc), "0") + strSalDoc
                strCar = Format$(decCar, "##0.00").ToString.Trim
                strCar = StrDup(12 - Len(strCar), " ") + strCar
                strAbo = Format$(decAbo, "##0.00").ToString.Trim
                strAbo = StrDup(12 - Len(strAbo), " ") + strAbo

                strLinea = ""
                strLinea += strCon + " "
                ' In this report the DOCUMENTO column shows the row's aCve key rather than aDoc.
                strLinea += strClave + " "
                strLinea += datFecha.ToShortDateString + " "
                strLinea += strCar + " "
                strLinea += strAbo + " "
                strLinea += strCveCli + " "
                strLinea += Mid(strNomCli, 1, 20)

                Print(1, strLinea)
                PrintLine(1)

                intErr = intErr + 1

            End If
        Next intI
        Catch ex As Exception
            FileClose(1)
            cnnBDCxcSal.Close()
            cnnBDOpe.Close()
            Throw
        End Try

        Cursor.Current = Cursors.Default
        PBar1.Visible = False

        FileClose(1)
        Beep()
        ' The second pass shows its own summary box, so one run of Aud_4 produces two messages and
        ' can open two reports.
        If bolStatus Then
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Se encontraron " + intErr.ToString + " movimientos con error.", _
             "Errores en Auditoría...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Exclamation)

            Exhibe_ArchivoTxt()
        Else
            MessageBox.Show("Fin de auditoría..." + Chr(13) + _
            "Los " + davDoc2.Count.ToString + " movimientos auditados son correctos." + Chr(13) + _
            "", _
             "Auditoría Ok...", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        End If
        ' Connections are closed and disposed at the end, leaving both objects ready for the next
        ' pass to set their connection strings again.
        cnnBDCxcSal.Close()
        cnnBDCxcSal.Dispose()

        cnnBDOpe.Close()
        cnnBDOpe.Dispose()

    End Sub 'Aud_4

#End Region

End Class
End Namespace
