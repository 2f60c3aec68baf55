' Takes a four-segment account key typed into txtCc1y to txtCc4y, or picked from a catalog dialog,
' and checks it against the chart of accounts. The check joins the digits, formats them as "1234
' 1234 1234 1234" in the shared strCtaContab, looks up each parent prefix, and sets
' bolExisteNivInf, which the Enter handler uses to reject accounts that still have subaccounts.
' Description lookups through stored procedures fill lblDesY. The rest loads views into DataSets,
' inserts document rows, reads client and type data, and on save logs which parameter flags
' changed before closing. Many class-level fields (strCtaContab, strClave, strDatos, cmdDatos) are
' shared between methods, so a caller sets a field before calling the method that reads it.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Class frmCxc_ManParametros
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter or Down acts on the last segment according to its current length. When the segment is
    ''' empty, the key formed by the first three boxes is validated and accepted only if it has no
    ''' subaccounts and exists.
    ''' </summary>
    Private Sub txtCc4y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4y.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc4y.Text)
                Case 0
                    Call Verifica_Ccy()
                    If bolExisteNivInf = True Then
                        ' bolExisteNivInf comes from Verifica_Ccy. Lengths 16 and 19 clear it;
                        ' every other non-empty length starts it as True before any lookup.
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                   "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4y.Focus()
                    Else
                        If bolExisteCnt = False Then
                            MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCc4y.Text = ""
                            txtCc4y.Focus()
                            Exit Sub
                        End If
                    End If
                ' Pads with zeros without validating, so "7" becomes "0007". A second Enter then
                ' reaches the MaxLength case when the box's MaxLength is 4.
                Case 1, 2, 3 'El código de identificación de aurorización no tiene ceros: rell. ceros
                    txtCc4y.Text = StrDup((4 - Len(txtCc4y.Text)), "0") & txtCc4y.Text
                Case txtCc4y.MaxLength 'El código de identificación de aurorización es válido
                    Call Verifica_Ccy()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Up or Escape moves back to the previous segment, giving the same back-navigation as the
    ''' other segment boxes.
    ''' </summary>
    Private Sub txtCc4y_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4y.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3y.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter, Tab and Escape are swallowed here so they insert nothing and act only through the
    ''' KeyDown and KeyUp handlers. Of the other characters, only digits and control characters such
    ''' as Backspace get through.
    ''' </summary>
    Private Sub txtCc4y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4y.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True 'Intercepta cuando se pulsa Enter o Tab
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                MyBase.OnKeyPress(e)
            Else 'Nada mas permite numeros
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Forces segments to be filled in order by sending focus to the first empty earlier box. For
    ''' example, with txtCc1y filled and txtCc2y empty, focus goes to txtCc2y. Focus stays here only
    ''' once txtCc3y has text.
    ''' </summary>
    Private Sub txtCc4y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4y.GotFocus
        If Len(txtCc3y.Text) = 0 Then
            If Len(txtCc2y.Text) = 0 Then
                If Len(txtCc1y.Text) = 0 Then
                    txtCc1y.Focus()
                Else
                    txtCc2y.Focus()
                End If
            Else
                txtCc3y.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validates the whole typed key. The digits are joined without spaces, and their count selects
    ''' how many ancestor prefixes are looked up before the final Leer_CtaContab on the full
    ''' formatted key. An empty key returns focus to the first box instead.
    ''' </summary>
    Private Sub Verifica_Ccy()
        strClave = (txtCc1y.Text.Trim & txtCc2y.Text.Trim & txtCc3y.Text.Trim & txtCc4y.Text.Trim).Trim
        If Len(strClave) <> 0 Then
            Call Agregar_espaciosy()
            bolExisteNivInf = True
            Select Case Len(strClave)
                ' For each ancestor, the prefix is placed in the shared strCtaContab for the
                ' Leer_CtaContab call, and the full key is then restored from strCtaContabAnt. Any
                ' later step that reads strCtaContab therefore still sees the complete account.
                Case 8
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    ' Example: digits "12345678" give "1234 5678". The query then selects rows
                    ' whose first 9 characters are "1234 5678" and whose key length is 14, which
                    ' are its direct children "1234 5678 xxxx".
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                    Call Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                    Call Leer_NivelInf()
                ' At 16 digits the account is at the deepest level, so the three ancestors are
                ' read and bolExisteNivInf is cleared without a lower-level query.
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
                Case 19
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
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4) & " " & Mid(strCtaContab, 16, 4)
                    Call Leer_CtaContab()
                    strCtaContab = strCtaContabAnt
                    bolExisteNivInf = False
            End Select
            ' Runs for every non-empty key, including lengths such as 4 or 10 that match no case
            ' above. Those lengths skip the ancestor reads and leave bolExisteNivInf True.
            Call Leer_CtaContab()
        Else
            txtCc1y.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds strClave from the boxes and inserts a space every four digits. "123456789012"
    ''' becomes "1234 5678 9012" and "12" stays "12". Lengths 5 to 7, 9 to 11 and 13 to 15 match no
    ''' case, so strCtaContab stays empty.
    ''' </summary>
    Private Sub Agregar_espaciosy()
        strClave = (txtCc1y.Text.Trim & txtCc2y.Text.Trim & txtCc3y.Text.Trim & txtCc4y.Text.Trim).Trim
        strCtaContab = ""
        'cuenta: '      1234 1234 1234 1234
        Select Case Len(strClave)
            Case 1, 2, 3, 4 '1 a 4
                strCtaContab = Mid(strClave, 1, 4)
            Case 8 '5 a 8
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4)
            Case 12 '9 a 12
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " & Mid(strClave, 9, 4)
            Case 16 '13 a 16
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " & Mid(strClave, 9, 4) & " " & Mid(strClave, 13, 4)
        End Select
    End Sub
    ''' <summary>
    ''' Opens the catalog dialog and reads the choice back from modClaveCnt. An empty value means
    ''' nothing was picked. A selected key is split at positions 1, 6, 11 and 16, which skips the
    ''' separator spaces. For example, "1234 5678 9012" fills three boxes and leaves the fourth
    ''' empty.
    ''' </summary>
    Private Sub ConsultarCatálogoDeCuentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarCatálogoDeCuentasToolStripMenuItem.Click
        Try
            Dim frmCC As New frmCxc_CatCtaDesMay
            frmCC.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1y.Focus()
                Exit Sub
            Else
                txtCc1y.Text = Mid(modClaveCnt, 1, 4)
                txtCc2y.Text = Mid(modClaveCnt, 6, 4)
                txtCc3y.Text = Mid(modClaveCnt, 11, 4)
                txtCc4y.Text = Mid(modClaveCnt, 16, 4)
                lblDesY.Text = ""
                strCtaContab = modClaveCnt
                ' Verifica_Ccy overwrites strCtaContab, so the chosen key is kept in strCtaContabX
                ' and restored afterwards. The label lookups below can then branch on its
                ' formatted length.
                strCtaContabX = strCtaContab
                Call Verifica_Ccy()
                strCtaContab = strCtaContabX
                ' Descriptions are fetched from the top level down, and each call overwrites
                ' lblDesY. The label ends up showing the deepest level's name, or blank if that
                ' lookup returns nothing.
                Select Case Len(strCtaContab)
                    Case 4
                        Call Exhibe_Mayory()
                    Case 9
                        Call Exhibe_Mayory()
                        Call Exhibe_Sub1y()
                    Case 14
                        Call Exhibe_Mayory()
                        Call Exhibe_Sub1y()
                        Call Exhibe_Sub2y()
                    Case 19
                        Call Exhibe_Mayory()
                        Call Exhibe_Sub1y()
                        Call Exhibe_Sub2y()
                        Call Exhibe_Sub3y()
                    Case Else
                        strCtaM123 = ""
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' These four routines differ only in how many raw box texts they join and which stored
    ''' procedure they name. Each places the statement in strNomCta, calls Leer_NomCta, and then
    ''' reads strCtaM123.
    ''' </summary>
    Private Sub Exhibe_Mayory()
        strCtaContab = txtCc1y.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        ' In VB a string compared with Nothing is equal when empty, so both Nothing and "" leave
        ' the label blank.
        If strCtaM123 <> Nothing Then
            lblDesY.Text = strCtaM123.Trim
        Else
            lblDesY.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub1y()
        strCtaContab = txtCc1y.Text & " " & txtCc2y.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblDesY.Text = strCtaM123.Trim
        Else
            lblDesY.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub2y()
        strCtaContab = txtCc1y.Text & " " & txtCc2y.Text & " " & txtCc3y.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblDesY.Text = strCtaM123.Trim
        Else
            lblDesY.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub3y()
        strCtaContab = txtCc1y.Text & " " & txtCc2y.Text & " " & txtCc3y.Text & " " & txtCc4y.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblDesY.Text = strCtaM123.Trim
        Else
            lblDesY.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Refills tabCdx from vwCdx through its own connection, opened with modstrcnnBDCxc. The Clear
    ''' call stops repeated loads from piling up rows. datCdx and davCdx then point at the new table
    ''' and its default view. The adapter and connection are disposed whether or not the fill
    ''' succeeds.
    ''' </summary>
    Private Sub Leer_vwCdx()
        Try
            dasCdx.Clear()
            cnnBDCdx.ConnectionString = modstrcnnBDCxc
            cnnBDCdx.Open()
            strCdx = "SELECT * FROM vwCdx WHERE aNat = " & PreparaStr("0") & "ORDER BY aDoc"
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tabCdx").DefaultView
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as Leer_vwCdx, but loads every row of vwDoc into tabDoc.
    ''' </summary>
    Private Sub Leer_vwDoc()
        Try
            dasDoc.Clear()
            cnnBDDoc.ConnectionString = modstrcnnBDCxc
            cnnBDDoc.Open()
            strDoc = "SELECT * FROM vwDoc "
            dapDoc.SelectCommand = New SqlClient.SqlCommand(strDoc, cnnBDDoc)
            dapDoc.Fill(dasDoc, "tabDoc")
            datDoc = dasDoc.Tables("tabDoc")
            davDoc = New DataView
            davDoc = dasDoc.Tables("tabDoc").DefaultView
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
            cnnBDDoc.Close()
            cnnBDDoc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Appends strMsgLog to a log file on the drive of the current directory. For example, with
    ''' CurDir "C:\Apps" the file is "C:\SierraDocs\Bitacoras\Bitacora_Cxc.log". Any error is
    ''' swallowed, so a logging failure never stops the caller.
    ''' </summary>
    Private Sub Grabar_SvrLog()
        Dim archivo As IO.StreamWriter = Nothing
        Try
            archivo = My.Computer.FileSystem.OpenTextFileWriter(Mid(CurDir(), 1, 2) & "\" & "SierraDocs\Bitacoras\Bitacora_Cxc.log", True)
            archivo.WriteLine(strMsgLog, False)
            archivo.Close()
        Catch exc As Exception

        Finally
            If Not archivo Is Nothing Then
                archivo.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The INSERT lists no columns, so the values must follow CxcDoc's column order and count
    ''' exactly. The row key is strCveCdx with "01" appended, for example "A100" becomes "A10001".
    ''' The statement is run by Actualiza_datosCxc through strDatos.
    ''' </summary>
    Private Sub Grabar_Doc()
        Try
            strDoc = "INSERT INTO CxcDoc VALUES (" & PreparaStr(strCveCdx & "01") & "," & _
            PreparaStr(strCveCdx) & "," & PreparaStr("01") & "," & PreparaStr(strCveCli) & "," & _
            PreparaStr(strNom) & "," & PreparaStr(decDeb) & "," & PreparaStr(decLimCre) & "," & PreparaStr(strfechaG) & "," & _
            PreparaStr(strFechaG2) & "," & PreparaStr(1) & "," & PreparaStr(strCveTip) & "," & PreparaStr("") & "," & PreparaStr(strSis) & "," & PreparaStr(intRef) & ")"

            dapDoc.InsertCommand = New SqlClient.SqlCommand(strDoc, cnnBDCxc)
            strDatos = strDoc
            Call Actualiza_datosCxc()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapDoc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a positional INSERT for CxcCdx from the same shared fields as Grabar_Doc, plus
    ''' strDes, decTcax and intFol. It runs through Actualiza_datosCxc in the same way.
    ''' </summary>
    Private Sub Grabar_Cdx()
        Try
            strCdx = "INSERT INTO CxcCdx VALUES (" & PreparaStr(strCveCdx & "01") & "," & _
            PreparaStr(strCveCdx) & "," & PreparaStr("01") & "," & PreparaStr(strCveCli) & "," & _
            PreparaStr(strNom) & "," & PreparaStr("0") & "," & PreparaStr(decDeb) & "," & _
            PreparaStr(0) & "," & PreparaStr(strfechaG) & "," & _
            PreparaStr(strFechaG2) & "," & PreparaStr(strDes) & "," & PreparaStr(decTcax) & "," & _
            PreparaStr(strCveTip) & "," & PreparaStr("") & "," & PreparaStr("") & "," & PreparaStr(intFol) & ")"

            dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDCxc)
            strDatos = strCdx
            Call Actualiza_datosCxc()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs whatever statement is in strDatos on cnnBDCxc. This method does not open that
    ''' connection, so it must already be open when the call is made. On failure a message box
    ''' appears and nothing is passed back to the caller.
    ''' </summary>
    Private Sub Actualiza_datosCxc()
        Try
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch Exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets bolExiste to True when at least one CxcDoc row has the document key strCveCdx. It uses
    ''' cnnBDDoc, which must be open when the call is made.
    ''' </summary>
    Private Sub Verificar_Doc()
        Try
            bolExiste = False
            strDoc = "SELECT * FROM CxcDoc WHERE CxcDoc_Doc = " & PreparaStr(strCveCdx)
            cmdDatos = New SqlClient.SqlCommand(strDoc, cnnBDDoc)
            darDoc = cmdDatos.ExecuteReader
            If darDoc.HasRows Then
                If darDoc.Read = True Then
                    bolExiste = True
                End If
            End If
        Catch Exc As Exception
            MessageBox.Show(Exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            If Not darDoc Is Nothing Then
                darDoc.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Looks up client strCveCli on cnnBDCli and reads fields by column position: 2 for the name,
    ''' 22 for days and 23 for the credit limit. Each field has its own Try, so a NULL or a wrong
    ''' type resets only that field. bolExiste turns True once a row is read.
    ''' </summary>
    Private Sub Leer_Cli()
        Try
            bolExiste = False
            decLimCre = Nothing
            intDias = 0
            strNom = ""
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(strCveCli)
            cmdDatos = New SqlClient.SqlCommand(strCli, cnnBDCli)
            darCli = cmdDatos.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read = True Then
                    Try
                        strNom = darCli.GetString(2).Trim
                    Catch ex As Exception
                        strNom = ""
                    End Try
                    Try
                        intDias = darCli.GetInt32(22)
                    Catch exc As Exception
                        intDias = 0
                    End Try
                    Try
                        decLimCre = darCli.GetDecimal(23)
                    Catch exc As Exception
                        decLimCre = "0"
                    End Try
                    bolExiste = True
                End If
            End If
        Catch Exc As Exception
            MessageBox.Show(Exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            If Not darCli Is Nothing Then
                darCli.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Starts from "001" and replaces it with column 0 of the first CxcTip row whose type is "0".
    ''' The default stays when no row matches or the value cannot be read as a string. Unlike
    ''' Leer_Cli, it opens and closes its own connection.
    ''' </summary>
    Private Sub Leer_Tip()
        Try
            strCveTip = "001"
            cnnBDTip.ConnectionString = modstrcnnBDCxc
            cnnBDTip.Open()
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Nat = " & PreparaStr("0")
            cmdDatos = New SqlClient.SqlCommand(strTip, cnnBDTip)
            darTip = cmdDatos.ExecuteReader
            If darTip.HasRows Then
                If darTip.Read = True Then
                    Try
                        strCveTip = darTip.GetString(0)
                    Catch ex As Exception
                        strCveTip = "001"
                    End Try
                End If
            End If
        Catch Exc As Exception
            MessageBox.Show(Exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not cmdDatos Is Nothing Then
                cmdDatos.Dispose()
            End If
            If Not darTip Is Nothing Then
                darTip.Close()
            End If
            cnnBDTip.Close()
            cnnBDTip.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' After saving, the method compares modVecCxc with strVecSeg at positions 1, 5, 6, 7, 8, 9, 12
    ''' and 13. For each position that differs, it appends a label with modVecCxc's character, for
    ''' example ", BorPol1". Mid beyond the end of a string returns "", so a shorter vector counts
    ''' as changed at those positions.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Call Grabar_parametros()
            strMsg = ""
            If Mid(modVecCxc, 1, 1) <> Mid(strVecSeg, 1, 1) Then
                strMsg = strMsg & ", CnxCnt" & Mid(modVecCxc, 1, 1)
            End If
            If Mid(modVecCxc, 5, 1) <> Mid(strVecSeg, 5, 1) Then
                strMsg = strMsg & ", BorPol" & Mid(modVecCxc, 5, 1)
            End If
            If Mid(modVecCxc, 6, 1) <> Mid(strVecSeg, 6, 1) Then
                strMsg = strMsg & ", CancPol" & Mid(modVecCxc, 6, 1)
            End If
            If Mid(modVecCxc, 7, 1) <> Mid(strVecSeg, 7, 1) Then
                strMsg = strMsg & ", NoBdpCie" & Mid(modVecCxc, 7, 1)
            End If
            If Mid(modVecCxc, 8, 1) <> Mid(strVecSeg, 8, 1) Then
                strMsg = strMsg & ", SiACiva" & Mid(modVecCxc, 8, 1)
            End If
            If Mid(modVecCxc, 9, 1) <> Mid(strVecSeg, 9, 1) Then
                strMsg = strMsg & ", PagCom" & Mid(modVecCxc, 9, 1)
            End If
            If Mid(modVecCxc, 12, 1) <> Mid(strVecSeg, 12, 1) Then
                strMsg = strMsg & ", NoPagMay" & Mid(modVecCxc, 12, 1)
            End If
            If Mid(modVecCxc, 13, 1) <> Mid(strVecSeg, 13, 1) Then
                strMsg = strMsg & ", SiPagMul" & Mid(modVecCxc, 13, 1)
            End If
            strTipo = "M"
            strActividad = "Modificación parámetros " & strMsg
            ' The activity text is capped at 200 characters before Registra_seguridad records it
            ' with type "M". Errors are ignored, and the form closes in every case.
            strActividad = Mid(strActividad, 1, 200).Trim
            Call Registra_seguridad()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the selected location's key, name and URL, including modPathUrl, and blanks both
    ''' labels. Verifica_botones is then called to update the buttons for the empty selection.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        modClaveLoc = ""
        modNombreLoc = ""
        modUrl = ""
        modPathUrl = modUrl
        lblNumLoc.Text = modClaveLoc
        lblNombreLoc.Text = modNombreLoc
        Call Verifica_botones()
    End Sub
End Class
End Namespace
