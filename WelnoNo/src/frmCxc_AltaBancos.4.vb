' Handles two sets of four-box accounting key entries, one set named with an x suffix: it joins
' the segments into a space-separated key, looks names up through stored procedures and the CntCat
' table, shows them in the level labels, and checks the key is at the last level. Lookups share
' form fields instead of parameters. Callers set strCtaContab, strNomCta or strNivInf, call
' Leer_CtaContab, Leer_NomCta or Leer_NivelInf, and read strDesc, strCtaM123, bolExisteCnt or
' bolExisteNivInf afterwards, so this order of calls must be kept. The file also lists logo
' images, fills error messages and validates the bank record fields before saving.
Imports System.IO
Namespace WelnoNo
Partial Public Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends focus back to the earliest segment that is not ready. If segment 2 is empty and
    ''' segment 1 has exactly 4 characters, segment 2 gets focus; a partial segment 1 also clears
    ''' segment 2 before focusing it.
    ''' </summary>
    Private Sub txtCc3x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc3x.GotFocus
        If Len(txtcc2x.Text) = 0 Then
            If Len(txtCc1x.Text) = 0 Then
                txtCc1x.Focus()
            ElseIf Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtcc2x.Text = ""
                txtcc2x.Focus()
            End If
        Else
            If Len(txtCc1x.Text) = 4 Then
                txtcc3x.Focus()
            Else
                txtcc2x.Text = ""
                txtcc2x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.TextChanged
        ' Runs only when the box is full. Clearing it below gives length 0, which fails this test,
        ' so the clear does not start a second lookup.
        If Len(txtcc4x.Text) = txtcc4x.MaxLength Then
            ' Example: segments 1234, 5678, 9012 and 3456 give "1234 5678 9012 3456", the spaced
            ' form the stored procedure and CntCat keys use.
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & _
            txtcc3x.Text & " " & txtcc4x.Text
            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            ' Leer_NomCta leaves strCtaM123 as Nothing when no row comes back or the query fails,
            ' so both cases take the error branch.
            If strCtaM123 <> vbNullString Then
                lblSub3x.Text = strCtaM123.Trim()
                strDesc = strCtaM123.Trim()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, _
                    "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc4x.Text = ""
                txtcc4x.SelectAll()
                txtcc4x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyUp
        If e.KeyCode = Keys.Up Or _
        e.KeyCode = Keys.Escape Then
            txtcc3x.Focus()
        End If
    End Sub

    Private Sub txtCc4x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyDown
        ' Enter or Down confirms segment 4, and what happens depends on how much has been typed.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc4x.Text)
                ' With segment 4 empty, the key made from the first three segments is checked. For
                ' example, 12 digits query children "1234 5678 9012 xxxx"; if any exist, the
                ' account is rejected because postings go only to the last level.
                Case 0
                    Verifica_Ccx()
                    If bolExisteNivInf Then
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." + Chr(13) + _
                        "La cuenta " + Chr(13) + strCtaContab + " " + strDesc + Chr(13) + _
                        "tiene subcuentas. ", "Cuenta contable no autorizada", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc4x.Focus()
                    Else
                        ' Only a key that exists and has no sublevels is accepted; the handler
                        ' returns and leaves focus where it is.
                        If bolExisteCnt Then
                            Exit Sub
                        Else
                            MessageBox.Show("No existe la cuenta contable " & strCtaContab, _
                                "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtcc4x.Text = ""
                            txtcc4x.Focus()
                        End If
                    End If
                Case 1, 2, 3
                    ' Left-pads a short segment with zeros, so "7" becomes "0007". If MaxLength is
                    ' 4, the new text is full and TextChanged runs the name lookup.
                    txtcc4x.Text = StrDup(4 - Len(txtcc4x.Text), "0") & txtcc4x.Text
                Case txtcc4x.MaxLength
                    Verifica_Ccx()
            End Select
        End If
    End Sub
    Private Sub txtCc4x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc4x.KeyPress
        ' Enter, Tab and Escape are swallowed here; navigation for them is done in KeyDown and
        ' KeyUp.
        If e.KeyChar = Chr(Keys.Enter) Or _
        e.KeyChar = Chr(Keys.Tab) Or _
        e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtCc4x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.GotFocus
        ' Acts only when segment 3 is empty, then moves focus to the first empty segment before
        ' it. Unlike segment 3's handler, it does not check that earlier segments have 4
        ' characters.
        If Len(txtcc3x.Text) = 0 Then
            If Len(txtcc2x.Text) = 0 Then
                If Len(txtCc1x.Text) = 0 Then
                    txtCc1x.Focus()
                Else
                    txtcc2x.Focus()
                End If
            Else
                txtcc3x.Focus()
            End If
        End If
    End Sub

    Private Sub Leer_NomCta()
        ' Cleared first so a missing row or an exception leaves Nothing, which callers test
        ' against vbNullString.
        strCtaM123 = Nothing
        Try
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()
            cmdNomCta = New SqlClient.SqlCommand(strNomCta, cnnBDCntNomCta)
            ' ExecuteScalar gives the first column of the first row, which here is the account
            ' name from the stored procedure in strNomCta.
            strCtaM123 = cmdNomCta.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Command, connection and disposal are in Finally, so the shared connection field is
            ' closed after every lookup, even after an error.
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub
    Private Sub Leer_CtaContab()
        ' strDesc and bolExisteCnt are reset before the query, so a key that is not found or a
        ' failed query reports no description and no account.
        strDesc = ""
        Try
            bolExisteCnt = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            ' strCtaContab must already be in spaced form. A blank key becomes NULL through
            ' PreparaStr, and "= NULL" matches no rows under the default ANSI null handling.
            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = " & PreparaStr(strCtaContab)
            cmdCuenta = New SqlClient.SqlCommand(strCuenta, cnnBDCnt)
            dapCuenta.SelectCommand = New SqlClient.SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader()
            If darCuenta.HasRows Then
                If darCuenta.Read Then
                    ' The description is taken from the second column (index 1) of the first
                    ' matching row.
                    strDesc = (darCuenta.GetString(1)).Trim
                    bolExisteCnt = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdCuenta IsNot Nothing Then cmdCuenta.Dispose()
            dapCuenta.Dispose()
            If darCuenta IsNot Nothing Then darCuenta.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
    Private Sub Verifica_Cc()
        ' Segments are trimmed and joined without spaces, so its length gives the level: 4, 8, 12
        ' or 16 digits.
        strClave = (txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim).Trim
        If Len(strClave) <> 0 Then
            Agregar_espacios()
            Inicializa_MensajeCuenta()
            ' Starts as True, so any length not handled below (for example 4 digits, or a partial
            ' 5 to 7) still counts as having sublevels and is refused by the caller.
            bolExisteNivInf = True
            Select Case Len(strClave)
                Case 8
                    ' Leer_CtaContab reads strCtaContab, so the full key is saved in
                    ' strCtaContabAnt, narrowed to a prefix for each label, and restored
                    ' afterwards.
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Example: key "1234 5678" (9 characters) finds children whose keys start with
                    ' it and are 14 characters long, i.e. "1234 5678 xxxx". The length is quoted
                    ' as '14' by PreparaStr.
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14" & "") & ""
                    Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Same check one level down: a 14-character key "1234 5678 9012" looks for
                    ' 19-character children.
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19" & "") & ""
                    Leer_NivelInf()
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab()
                    lblSub2.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' A 16-digit key is at the fourth level, so it is taken as last level without
                    ' a query.
                    bolExisteNivInf = False
            End Select
            ' The final lookup on the restored full key sets bolExisteCnt and strDesc, which the
            ' callers use to accept the account and to word the error message.
            Leer_CtaContab()
        Else
            txtCc1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same level walk as Verifica_Cc for the x boxes and labels. The 19 case also fills lblSub3x
    ''' from a fourth prefix taken at position 16.
    ''' </summary>
    Private Sub Verifica_Ccx()
        strClave = (txtCc1x.Text.Trim & txtcc2x.Text.Trim & txtcc3x.Text.Trim & txtcc4x.Text.Trim).Trim
        If Len(strClave) <> 0 Then
            Agregar_espaciosx()
            Inicializa_MensajeCuentax()
            bolExisteNivInf = True
            Select Case Len(strClave)
                Case 8
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14" & "") & ""
                    Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    lblSub1x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19" & "") & ""
                    Leer_NivelInf()
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    lblSub1x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab()
                    lblSub2x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    bolExisteNivInf = False
                Case 19
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    lblSub1x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab()
                    lblSub2x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4) & " " & Mid(strCtaContab, 16, 4)
                    Leer_CtaContab()
                    lblSub3x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    bolExisteNivInf = False
            End Select
            Leer_CtaContab()
        Else
            txtCc1x.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Builds strCtaContab from the joined digits by inserting a space every 4 characters. For
    ''' example, "1234567890123456" becomes "1234 5678 9012 3456". Lengths not listed leave it
    ''' empty.
    ''' </summary>
    Private Sub Agregar_espacios()
        strClave = (txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim).Trim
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
    Private Sub Agregar_espaciosx()
        strClave = (txtCc1x.Text.Trim & txtcc2x.Text.Trim & txtcc3x.Text.Trim & txtcc4x.Text.Trim).Trim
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
    ''' Blanks all four level labels so names from an earlier key do not stay on screen when the new
    ''' key is shorter.
    ''' </summary>
    Private Sub Inicializa_MensajeCuenta()
        lblMayor.Text = ""
        lblSub1.Text = ""
        lblSub2.Text = ""
        lblSub3.Text = ""
    End Sub
    Private Sub Inicializa_MensajeCuentax()
        lblMayorx.Text = ""
        lblSub1x.Text = ""
        lblSub2x.Text = ""
        lblSub3x.Text = ""
    End Sub
    ''' <summary>
    ''' Sets bolExisteNivInf from whether strNivInf returns any row. It is reset first, and a failed
    ''' query sets it True, so the account is not taken as last level.
    ''' </summary>
    Private Sub Leer_NivelInf()
        Try
            bolExisteNivInf = False
            cnnBDCnt2.ConnectionString = modstrcnnBDCnt
            cnnBDCnt2.Open()
            cmdNivInf = New SqlClient.SqlCommand(strNivInf, cnnBDCnt2)
            dapNivInf.SelectCommand = New SqlClient.SqlCommand(strNivInf, cnnBDCnt2)
            darNivInf = cmdNivInf.ExecuteReader()
            ' Only whether a row exists matters; the rows themselves are never read.
            If darNivInf.HasRows Then bolExisteNivInf = True
        Catch ex As Exception
            ' On error, the account is treated as having sublevels, as the summary above says, and
            ' the exception text is shown.
            bolExisteNivInf = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            If cmdNivInf IsNot Nothing Then cmdNivInf.Dispose()
            dapNivInf.Dispose()
            If darNivInf IsNot Nothing Then darNivInf.Close()
            cnnBDCnt2.Close()
            cnnBDCnt2.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the level-one name. Untrimmed box text goes to the matching stored procedure, and the
    ''' label is blanked when nothing is found; the Sub1 to Sub3 versions add one more segment and
    ''' call the next deeper procedure.
    ''' </summary>
    Private Sub Exhibe_Mayor()
        strCtaContab = txtCc1.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblMayor.Text = strCtaM123.Trim()
        Else
            lblMayor.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub1()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblSub1.Text = strCtaM123.Trim()
        Else
            lblSub1.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub2()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblSub2.Text = strCtaM123.Trim()
        Else
            lblSub2.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub3()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblSub3.Text = strCtaM123.Trim()
        Else
            lblSub3.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same per-level lookups as the plain versions, but reading the x boxes and writing the x
    ''' labels.
    ''' </summary>
    Private Sub Exhibe_Mayorx()
        strCtaContab = txtCc1x.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblMayorx.Text = strCtaM123.Trim()
        Else
            lblMayorx.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub1x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblSub1x.Text = strCtaM123.Trim()
        Else
            lblSub1x.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub2x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblSub2x.Text = strCtaM123.Trim()
        Else
            lblSub2x.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub3x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> vbNullString Then
            lblSub3x.Text = strCtaM123.Trim()
        Else
            lblSub3x.Text = ""
        End If
    End Sub

    Private Sub Proceso_CargarLogos()
        Try
            ' Builds a wildcard path for .jpg files in the logo folder. Dir with the pattern
            ' returns the first match, and each later Dir() call with no arguments returns the
            ' next one until it returns an empty string.
            strBan = strPF & modPathDirZalvirio & modPathDirLog & "\" & "*.jpg"
            strBan = Dir(strBan, FileAttribute.Normal)
            If Len(strBan) <> 0 Then
                ' Only file names are added, without the folder path.
                cmbBan.Items.Add(strBan)
                Do
                    strBan = Dir()
                    If strBan = "" Then
                        Exit Do
                    Else
                        cmbBan.Items.Add(strBan)
                    End If
                Loop While strBan <> ""
            End If
            ' Clears the displayed text so no logo appears chosen. An exception ends loading
            ' silently and keeps whatever names were already added.
            cmbBan.Text = ""
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the shared message table. Index 0 is used for required fields and 7 for a missing
    ''' cheque format, so this must run before ValidaNom or Valida_FormatoCheque.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe el formato de cheque"
    End Sub
    ''' <summary>
    ''' Checks fields in a fixed order and returns False at the first failure. It sets that field's
    ''' error icon and stops there, so later fields keep whatever error text they had before.
    ''' </summary>
    Private Function ValidaNom() As Boolean
        ' A value starting with a space is rejected as well as an empty one.
        If txtNom.Text = "" Or Len(txtNom.Text) = 0 Or Mid(txtNom.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtNom, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtNom, "")
        End If
        Try
            ' Text that cannot be converted, such as "abc", becomes 0 and so fails the minimum of
            ' 3 digits.
            intDig = CInt(txtDig.Text)
        Catch ex As Exception
            intDig = 0
        End Try
        If intDig < 3 Then
            Beep()
            ErrorProv.SetError(txtDig, "El número de dígitos del folio, debe ser al menos de 3")
            Return False
        Else
            ErrorProv.SetError(txtDig, "")
        End If

        If Valida_FormatoCheque() = False Then Return False

        If nudMaxMov.Value = 0 Then
            Beep()
            ErrorProv.SetError(nudMaxMov, "El número de movimientos, debe ser mayor de cero")
            Return False
        Else
            ErrorProv.SetError(nudMaxMov, "")
        End If
        If txtCveSat.Text = "" Or Len(txtCveSat.Text) = 0 Or Mid(txtCveSat.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtCveSat, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtCveSat, "")
        End If
        If txtCtaBan.Text = "" Or Len(txtCtaBan.Text) = 0 Or Mid(txtCtaBan.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtCtaBan, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtCtaBan, "")
        End If
        Return True
    End Function

    Private Function Valida_FormatoCheque() As Boolean
        ' The file name comes from the format number; for example, txtForChe "2" looks for a
        ' Cheque2.rpt file in the cheque folder.
        strCheque = strPF & strDirZalvirio & strDirChp & "\Cheque" & "" & txtForChe.Text & "" & ".rpt"
        If File.Exists(strCheque) = False Then
            Beep()
            ErrorProv.SetError(txtForChe, MsgErr(7))
            Return False
        Else
            ErrorProv.SetError(txtForChe, "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Makes a SQL literal. Blank input gives the bare word NULL; otherwise single quotes are
    ''' doubled and the trimmed value is quoted, so "O'Neil " becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then Return "NULL"
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' intMensaje picks the dialog. Case 1 stores the Yes/No answer in Respuesta for the caller to
    ''' test; case 2 only informs; any other value shows nothing and leaves Respuesta unchanged.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Select
    End Sub
End Class
End Namespace
