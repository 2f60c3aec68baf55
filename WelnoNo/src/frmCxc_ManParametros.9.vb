' Code-behind for a receivables parameters form: its toolbar buttons open related dialogs, pick
' the active location, and run two batch routines against the receivables database. The audit
' routine matches each CxcCdx movement against the CxcDoc documents, logs and writes documents for
' unmatched movements, then pushes five-character names back into both tables. The register
' routine turns invoice rows from davRfc into receivables keys and writes a document and a
' movement for each one not already registered. Both routines pass their row data to helpers
' through shared fields (strCveCdx, strCveCli, decDeb, datFec, strNat, strDes, bolExiste), so each
' field must be set before the helper that reads it is called. Both routines also rebuild the log,
' open three connections that their Finally blocks close, and set bolErr to decide whether the log
' is shown at the end.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

    Private Sub AltaLocToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltaLocToolStripButton.Click
        Dim frmA As New frmCxc_AltaLoc
        frmA.ShowDialog()
        ' The location list is reloaded after the dialog closes so a newly added location appears,
        ' and the buttons are then re-evaluated against the refreshed list.
        Consultar_Locs()
        Verifica_botones()
    End Sub

    Private Sub TransferirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferirToolStripButton.Click
        ' The current location is copied into the module-level fields before the dialog opens, so
        ' those fields hold this form's location while the dialog runs.
        modClaveLoc = modNumLoc
        modNombreLoc = modNomLoc
        modUrl = modPathUrl

        Dim frmA As New frmCxc_TraerVtaPorFecha
        frmA.ShowDialog()
    End Sub

    Private Sub AuditarCxcToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuditarCxcToolStripButton1.Click
        ' strSis is a shared value set before any helper runs; the register routine sets it to
        ' "RFC" instead.
        strSis = "PDV"

        Respuesta = MessageBox.Show("Este proceso audita y corrige los movimientos " + _
                                    vbCr + "en la base de datos." + _
                                    vbCr + "CxcCdx -> CxcDoc" + _
                                    vbCr + vbCr + "Confirmar...", _
                                    "Status", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Warning, _
                                    MessageBoxDefaultButton.Button2)

        ' Only an explicit Yes continues; No, the default button, leaves without touching the
        ' database.
        If Respuesta = vbYes Then Else Exit Sub

        Cursor.Current = Cursors.WaitCursor
        ' Both views are loaded before the connections are opened, so the loops below work from
        ' rows read at this point.
        Leer_vwCdx()
        Leer_vwDoc()

        ' The log path starts with the first two characters of the current directory, which is the
        ' drive such as "C:".
        strTxt = Mid(CurDir, 1, 2) + "\SierraDocs\Bitacoras\Bitacora_Cxc.log"
        Try
            ' The old log is deleted so this run's entries start a fresh file; a missing file
            ' raises an error that is ignored.
            Kill(strTxt)
        Catch ex As Exception

        End Try

        strMsgLog = "MOVIMIENTOS SIN DOCUMENTO"
        Grabar_SvrLog()
        strMsgLog = " Cve       Cli             Debe     Fecha         Descripción"
        Grabar_SvrLog()
        bolErr = False

        strCveAnt = ""

        Try
        ' cnnBDCxc and cnnBDDoc share the receivables connection string, while cnnBDCli uses the
        ' operations database.
        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()
        cnnBDDoc.ConnectionString = modstrcnnBDCxc
        cnnBDDoc.Open()
        cnnBDCli.ConnectionString = modstrcnnBDOpe
        cnnBDCli.Open()

        Leer_Tip()

        intMax = davCdx.Count
        Parametros_ProgressBar()

        For intI = 0 To davCdx.Count - 1
            PBar1.PerformStep()
            ' Each column read has its own Try, so a null or missing value falls back to a default
            ' and the row is still processed.
            Try
                strCveCdx = davCdx(intI)("aDoc").Trim
            Catch ex As Exception
                strCveCdx = ""
            End Try
            Try
                strCveCli = davCdx(intI)("aCli").Trim
            Catch ex As Exception
                strCveCli = ""
            End Try
            ' Leer_Cli runs with strCveCli freshly set for this row; the fields read after it come
            ' from the same row.
            Leer_Cli()
            Try
                strNat = davCdx(intI)("aNat").Trim
            Catch ex As Exception
                strNat = "0"
            End Try
            Try
                decDeb = davCdx(intI)("aDeb")
            Catch ex As Exception
                decDeb = 0
            End Try
            Try
                strDes = davCdx(intI)("aDes").Trim
            Catch ex As Exception
                strDes = "0"
            End Try
            Try
                datFec = davCdx(intI)("aFec")
            Catch ex As Exception
                datFec = Today.Date
            End Try

            strfechaG = Format(datFec.Date, "yyyyMMdd").ToString

            ' With intDias = 30, datFec2 falls thirty days after datFec; with zero or a negative
            ' value it equals datFec. strFechaG2 holds it as yyyyMMdd text.
            If intDias > 0 Then
                datFec2 = datFec.Date.AddDays(intDias)
            Else
                datFec2 = datFec
            End If

            strFechaG2 = Format(datFec2.Date, "yyyyMMdd").ToString

            bolExiste = False
            ' The search relies on davDoc being sorted ascending by aDoc and stops at the first
            ' key that compares greater as a string. Looking for "00012" through "00010", "00011",
            ' "00013" stops at "00013" with bolExiste still False.
            For intJ = 0 To davDoc.Count - 1
                Try
                    strCveDoc = davDoc(intJ)("aDoc").Trim
                Catch ex As Exception
                    strCveDoc = ""
                End Try
                If strCveCdx = strCveDoc Then
                    bolExiste = True
                    Exit For
                Else
                    If strCveDoc > strCveCdx Then Exit For
                End If
            Next
            If bolExiste = False Then
                ' The key is left-padded with zeros to eight characters ("1234" becomes
                ' "00001234"), and the amount is right-aligned in fifteen characters ("150.50"
                ' gets nine spaces).
                strMsgLog = StrDup(8 - Len(strCveCdx), "0") + strCveCdx.ToString + "  " + _
                strCveCli + "  " + StrDup(15 - Len(decDeb.ToString.Trim), " ") + decDeb.ToString.Trim + " " + _
                datFec.ToShortDateString + "  " + _
                strDes
                Grabar_SvrLog()
                bolErr = True
                ' Verificar_Doc is called after the sorted search, and the document is written
                ' only if bolExiste is still False after it.
                Verificar_Doc()
                If bolExiste = False Then
                    Grabar_Doc()
                End If
            End If
        Next
        PBar1.Visible = False

        intMax = davDoc.Count
        Parametros_ProgressBar()

        For intI = 0 To davDoc.Count - 1
            PBar1.PerformStep()

            Try
                strNom = davDoc(intI)("aNom").Trim
            Catch ex As Exception
                strNom = ""
            End Try
            ' Only rows whose trimmed name is exactly five characters are updated; every other
            ' length is skipped.
            If Len(strNom) = 5 Then
                Try
                    strCveCli = davDoc(intI)("aCli").Trim
                Catch ex As Exception
                    strCveCli = ""
                End Try
                ' Leer_Cli runs between reading the name and sending it, so @Nom gets whatever
                ' strNom holds after that call.
                Leer_Cli()
                Try
                    ' The update hits every CxcDoc row for the client, so the same client may be
                    ' updated once for each of its qualifying documents.
                    strDoc = "UPDATE CxcDoc SET CxcDoc_Nom = @Nom WHERE CxcDoc_Cli = @Cli"
                    cmdDoc = New SqlCommand(strDoc, cnnBDCxc)
                    cmdDoc.Parameters.AddWithValue("@Nom", strNom)
                    cmdDoc.Parameters.AddWithValue("@Cli", strCveCli)
                    dapDoc.UpdateCommand = New SqlCommand(strDoc, cnnBDCxc)
                    cmdDoc.ExecuteNonQuery()
                Catch ex As Exception
                    strMsgLog = "Error al actualizar CxcDoc Cli: " + strCveCli + "  " + ex.Message
                    Grabar_SvrLog()
                    bolErr = True

                End Try
            End If
        Next
        PBar1.Visible = False

        intMax = davCdx.Count
        Parametros_ProgressBar()

        ' The same name pass is repeated for the movement table, driven by the movement rows.
        For intI = 0 To davCdx.Count - 1
            PBar1.PerformStep()

            Try
                strNom = davCdx(intI)("aNom").Trim
            Catch ex As Exception
                strNom = ""
            End Try
            If Len(strNom) = 5 Then
                Try
                    strCveCli = davCdx(intI)("aCli").Trim
                Catch ex As Exception
                    strCveCli = ""
                End Try
                Leer_Cli()
                Try
                    strCdx = "UPDATE CxcCdx SET CxcCdx_Nom = @Nom WHERE CxcCdx_Cli = @Cli"
                    cmdCdx = New SqlCommand(strCdx, cnnBDCxc)
                    cmdCdx.Parameters.AddWithValue("@Nom", strNom)
                    cmdCdx.Parameters.AddWithValue("@Cli", strCveCli)
                    dapCdx.UpdateCommand = New SqlCommand(strCdx, cnnBDCxc)
                    cmdCdx.ExecuteNonQuery()
                Catch ex As Exception
                    strMsgLog = "Error al actualizar CxcCdx Cli: " + strCveCli + "  " + ex.Message
                    Grabar_SvrLog()
                    bolErr = True

                End Try
            End If
        Next
        PBar1.Visible = False

        Finally
        ' The Finally block closes and disposes all three connections whether the loops finish or
        ' throw.
        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
        cnnBDDoc.Close()
        cnnBDDoc.Dispose()
        cnnBDCli.Close()
        cnnBDCli.Dispose()
        End Try
        Beep()
        ' On any logged problem the log is opened in the editor under strPF + strDirUti, and this
        ' handler waits until that window is closed.
        If bolErr = True Then
            Try
                strTxt = Mid(CurDir, 1, 2) + "\SierraDocs\Bitacoras\Bitacora_Cxc.log"
                proProc = New Process
                proProc.StartInfo.FileName = strPF + strDirUti + "\notepad.exe"
                proProc.StartInfo.Arguments = strTxt
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                proProc.WaitForExit()
                proProc.Close()
            Catch ex As Exception

            End Try
        End If
        If bolErr = False Then
            Beep()
            MessageBox.Show("Todo OK", _
                "Status", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub RegistrarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistrarToolStripButton1.Click
        strSis = "RFC"
        Respuesta = MessageBox.Show("Este proceso:" + _
                                    vbCr + "1. Lee documentos PPD en facturación RFC " + _
                                    vbCr + "     a. Debe ser factura de crédito PPD. " + _
                                    vbCr + "     b. Debe tener asignado folio de ticket. " + _
                                    vbCr + "     c. El importe debe ser mayor de 0. " + _
                                    vbCr + "     d. El cliente debe existir en CxC. " + _
                                    vbCr + "2. Registra documento en CXC si no existe." + _
                                    vbCr + "     RFC -> CXC" + _
                                    vbCr + vbCr + "Confirmar...", _
                                    "Status", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Warning, _
                                    MessageBoxDefaultButton.Button2)

        ' As in the audit, nothing runs unless the user confirms with Yes.
        If Respuesta = vbYes Then Else Exit Sub

        Cursor.Current = Cursors.WaitCursor

        strTxt = Mid(CurDir, 1, 2) + "\SierraDocs\Bitacoras\Bitacora_Cxc.log"
        Try
            Kill(strTxt)
        Catch ex As Exception

        End Try

        strMsgLog = "DOCUMENTOS FACTURADOS QUE NO ESTABAN REGISTRADOS EN CXC"
        Grabar_SvrLog()
        strMsgLog = " Cve        Ref      Cli             Debe     Fecha         Descripción"
        Grabar_SvrLog()
        bolErr = False

        Try
        ' Exhibe_Facturas is called before the connections are opened, and davRfc is read only
        ' after it.
        Exhibe_Facturas()

        cnnBDCxc.ConnectionString = modstrcnnBDCxc
        cnnBDCxc.Open()
        ' cnnBDCxcDoc uses the same receivables connection string as cnnBDCxc.
        cnnBDCxcDoc.ConnectionString = modstrcnnBDCxc
        cnnBDCxcDoc.Open()
        cnnBDCli.ConnectionString = modstrcnnBDOpe
        cnnBDCli.Open()

        Leer_Tip()

        intMax = davRfc.Count
        Parametros_ProgressBar()

        For intI = 0 To davRfc.Count - 1
            PBar1.PerformStep()

            Try
                strCveCdx = davRfc(intI)("aFolioNota").ToString
            Catch ex As Exception
                strCveCdx = ""
            End Try
            'Para prevenir error
            If strCveCdx = "" Then Continue For

            Try
                ' The folio text is converted implicitly; non-numeric text throws and leaves
                ' intFol at 0, which pads to "000000".
                intFol = strCveCdx
            Catch ex As Exception
                intFol = 0
            End Try

            ' Folios up to 999999 are zero-padded to six digits (4521 becomes "004521"). Larger
            ' ones are padded to eight and keep characters 3 to 8, the last six (12345678 becomes
            ' "345678").
            Select Case intFol
                Case Is <= 999999
                    Try
                        strCveCdx = StrDup(6 - Len(intFol.ToString.Trim), "0") + intFol.ToString.Trim
                    Catch ex As Exception
                        strCveCdx = ""
                    End Try
                Case Else
                    Try
                        strCveCdx = StrDup(8 - Len(intFol.ToString.Trim), "0") + intFol.ToString.Trim
                        strCveCdx = Mid(strCveCdx, 3, 6)
                    Catch ex As Exception
                        strCveCdx = ""
                    End Try
            End Select

            Try
                strSuc = davRfc(intI)("aFeAnoApr")
            Catch ex As Exception
                strSuc = "000"
            End Try

            ' Characters 2 and 3 of aFeAnoApr go in front of the folio: "015" with "004521" gives
            ' "15004521".
            strCveCdx = Mid(strSuc, 2, 2) + strCveCdx

            Try
                strLocX = davRfc(intI)("aLocPdv")
            Catch ex As Exception
                strLocX = "1"
            End Try
            Try
                strCveCli = davRfc(intI)("aCli").Trim
            Catch ex As Exception
                strCveCli = ""
            End Try
            Leer_Cli()
            ' bolExiste is tested right after Leer_Cli, so the client lookup decides whether this
            ' invoice is processed at all.
            If bolExiste = True Then
                Try
                    decDeb = davRfc(intI)("aTotal")
                Catch ex As Exception
                    decDeb = 0
                End Try
                strNat = "0"
                Try
                    decTcax = davRfc(intI)("aTca")
                Catch ex As Exception
                    decTcax = 1
                End Try

                ' The description records the numeric folio, the full aFeAnoApr value and the
                ' location, with a fixed zero account.
                strDes = "Fol:" + intFol.ToString + _
                        "   Cta:000000   Suc:" + strSuc + _
                        "   Loc:" + strLocX

                Try
                    datFec = davRfc(intI)("aFecha")
                Catch ex As Exception
                    datFec = Today.Date
                End Try

                strfechaG = Format(datFec.Date, "yyyyMMdd").ToString

                If intDias > 0 Then
                    datFec2 = datFec.Date.AddDays(intDias)
                Else
                    datFec2 = datFec
                End If

                strFechaG2 = Format(datFec2.Date, "yyyyMMdd").ToString

                Try
                    ' aFactura is read as text into intRef; a non-numeric value throws and leaves
                    ' intRef at 0.
                    intRef = davRfc(intI)("aFactura").ToString
                Catch ex As Exception
                    intRef = 0
                End Try

                ' Leer_Documento runs only after every shared field for this invoice is set, and
                ' its bolExiste result overwrites the client check.
                Leer_Documento()

                If Not bolExiste Then
                    ' The log line adds the invoice number, zero-padded to eight digits, next to
                    ' the eight-character key.
                    strMsgLog = StrDup(8 - Len(strCveCdx), "0") + strCveCdx.ToString + "  " + _
                    StrDup(8 - Len(intRef.ToString), "0") + intRef.ToString + "  " + _
                    strCveCli + "    " + StrDup(15 - Len(decDeb.ToString.Trim), " ") + decDeb.ToString.Trim + " " + _
                    datFec.ToShortDateString + "  " + _
                    strDes
                    Grabar_SvrLog()
                    bolErr = True
                    ' The document is written before the movement, and both use the shared fields
                    ' set for this invoice.
                    Grabar_Doc()
                    Grabar_Cdx()
                End If
            End If
        Next
        PBar1.Visible = False

        Finally
        ' All three connections are closed in Finally, whether the loop completes or fails.
        cnnBDCxc.Close()
        cnnBDCxc.Dispose()
        cnnBDCxcDoc.Close()
        cnnBDCxcDoc.Dispose()
        cnnBDCli.Close()
        cnnBDCli.Dispose()
        End Try
        Beep()
        If bolErr = True Then
            Try
                strTxt = Mid(CurDir, 1, 2) + "\SierraDocs\Bitacoras\Bitacora_Cxc.log"
                proProc = New Process
                proProc.StartInfo.FileName = strPF + strDirUti + "\notepad.exe"
                proProc.StartInfo.Arguments = strTxt
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                proProc.WaitForExit()
                proProc.Close()
            Catch ex As Exception

            End Try
        End If
        If bolErr = False Then
            Beep()
            MessageBox.Show("Todo OK", _
                "Status", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub AuditarFacToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuditarFacToolStripButton1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmA As New frmCxc_AudFac
        frmA.ShowDialog()
        ' The wait cursor covers only the dialog's opening; the default cursor comes back after
        ' the dialog closes.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnLoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoc.Click
        ' modStaRep is reset before the lookup dialog opens, so each selection starts from the
        ' same state.
        modStaRep = 0
        Dim frmA As New frmCxc_ConsultaLoc
        frmA.ShowDialog()
        ' An empty modClaveLoc after the dialog leaves the labels and buttons as they were.
        If modClaveLoc <> "" Then
            lblNumLoc.Text = modClaveLoc
            lblNombreLoc.Text = modNombreLoc
            Verifica_botones()
        End If
    End Sub
End Class
End Namespace
