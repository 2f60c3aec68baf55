' Validates accounting keys typed into two sets of four text boxes (the plain set and the x set),
' shows the name of each level, and checks the link to the accounting database. A key is up to
' four 4-character groups. The routines join the groups with single spaces, look up each level's
' name through stored procedures, and query CntCat for child accounts so that only last-level
' accounts are accepted. Data passes between routines through shared form fields such as strClave,
' strCtaContab, strCtaM123, strDesc and bolExisteNivInf, so each step relies on an earlier one
' having set them. The connection region probes the database, reads the audit vector, sets the
' connection state flags, and enables menu options from a permission string.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaClientes
    Inherits System.Windows.Forms.Form

#Region " Rutinas para verificar y exhibir cuentas contables"

    ''' <summary>
    ''' Checks whether the x-set key has child accounts and fills the x-set level labels. The flag
    ''' starts True and is cleared only by Leer_NivelInf or by the 16 and 19 cases. A key of any
    ''' other length, such as a bare 4-character major account, keeps it True, so ValidaCtaContabX
    ''' reports that key as having subaccounts.
    ''' </summary>
    Private Sub Verifica_Ccx()

        strClave = Me.txtCc1x.Text.Trim + Me.txtcc2x.Text.Trim + Me.txtcc3x.Text.Trim + Me.txtcc4x.Text.Trim
        strClave = strClave.Trim
        ' An empty key only moves focus back to the first box; the flag and the labels keep their
        ' previous values.
        If Len(strClave) = 0 Then
            Me.txtCc1x.Focus()
            Exit Sub
        End If

        ' Sets strCtaContab to the spaced form of the key. The Mid positions below (1, 6, 11, 16)
        ' count on one separator after each 4-character group.
        Call Agregar_espaciosx()                       'Formatea la Cuenta Contable
        Call Inicializa_MensajeCuentax()

        bolExisteNivInf = True

        Select Case Len(strClave)
            ' Eight characters means two groups. Only the major name is shown, then children are
            ' searched among keys whose first 9 characters ("XXXX XXXX") match and whose total
            ' length is 14, one level down.
            Case 8

                ' strCtaContab is saved and restored around each lookup because Leer_CtaContab
                ' reads that field. Without the restore, the next prefix would be cut from an
                ' already shortened key.
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                Me.lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt

                strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                Call Leer_NivelInf()

            ' Twelve characters means three groups. The major and first sublevel names are shown,
            ' and children must be 19 characters long with a 14-character prefix equal to this
            ' key.
            Case 12

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                Me.lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                lblSub1x.Text = strDesc
                strCtaContab = strCtaContabAnt

                strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                Call Leer_NivelInf()

            ' Sixteen characters means four groups, the deepest level. Three ancestor names are
            ' shown, and the flag is cleared without a query because no lower level exists.
            Case 16

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                Me.lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                lblSub1x.Text = strDesc
                strCtaContab = strCtaContabAnt

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                lblSub2x.Text = strDesc
                strCtaContab = strCtaContabAnt

                bolExisteNivInf = False


            ' This case walks four prefixes, like the 16 case with one more sublevel. It also
            ' clears the flag without querying.
            Case 19

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                Me.lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                lblSub1x.Text = strDesc
                strCtaContab = strCtaContabAnt

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                lblSub2x.Text = strDesc
                strCtaContab = strCtaContabAnt

                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4) & " " & Mid(strCtaContab, 16, 4)
                Call Leer_CtaContab()
                strDescComp = strDesc
                lblSub3x.Text = strDesc
                strCtaContab = strCtaContabAnt
                bolExisteNivInf = False


        End Select

        ' Looks up the full, restored key one last time. The pattern above reads strDesc after
        ' each Leer_CtaContab call, so the strDesc left here is the one that ValidaCtaContabX puts
        ' in its rejection message.
        Call Leer_CtaContab()

    End Sub

    ''' <summary>
    ''' Builds the spaced key from the plain-set boxes into strCtaContab. Each box is trimmed before
    ''' joining, so "1101", "0001", "", "" gives strClave "11010001" (length 8) and then "1101
    ''' 0001".
    ''' </summary>
    Private Sub Agregar_espacios()

        strClave = Me.txtCc1.Text.Trim + Me.txtCc2.Text.Trim + Me.txtCc3.Text.Trim + Me.txtCc4.Text.Trim
        strClave = strClave.Trim

        strCtaContab = ""
        Select Case Len(strClave)
            ' Lengths 1 to 3 pass through as they are. Any length not listed leaves strCtaContab
            ' empty.
            Case 1, 2, 3, 4
                strCtaContab = Mid(strClave, 1, 4)
            Case 8
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4)
            Case 12
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " _
                                  & Mid(strClave, 9, 4)
            Case 16
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " _
                                  & Mid(strClave, 9, 4) & " " & Mid(strClave, 13, 4)

        End Select
    End Sub

    ''' <summary>
    ''' Mirror of Agregar_espacios for the x-set boxes. For example, "110100010002" (length 12)
    ''' becomes "1101 0001 0002". Lengths such as 5 or 10 match no case and leave strCtaContab
    ''' empty.
    ''' </summary>
    Private Sub Agregar_espaciosx()

        strClave = Me.txtCc1x.Text.Trim + Me.txtcc2x.Text.Trim + Me.txtcc3x.Text.Trim + Me.txtcc4x.Text.Trim
        strClave = strClave.Trim

        strCtaContab = ""
        Select Case Len(strClave)
            Case 1, 2, 3, 4
                strCtaContab = Mid(strClave, 1, 4)
            Case 8
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4)
            Case 12
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " _
                                  & Mid(strClave, 9, 4)
            Case 16
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " _
                                  & Mid(strClave, 9, 4) & " " & Mid(strClave, 13, 4)

        End Select
    End Sub

    ''' <summary>
    ''' Blanks the four plain-set level labels so names from an earlier key do not stay on screen.
    ''' </summary>
    Private Sub Inicializa_MensajeCuenta()
        Me.lblMayor.Text = ""
        Me.lblSub1.Text = ""
        Me.lblSub2.Text = ""
        Me.lblSub3.Text = ""

    End Sub

    Private Sub Inicializa_MensajeCuentax()
        Me.lblMayorx.Text = ""
        Me.lblSub1x.Text = ""
        Me.lblSub2x.Text = ""
        Me.lblSub3x.Text = ""

    End Sub

    ''' <summary>
    ''' Sets bolExisteNivInf to True only when the query in strNivInf returns at least one row. The
    ''' caller must build strNivInf first.
    ''' </summary>
    Private Sub Leer_NivelInf()

        Try
            ' Cleared before opening. If the open or the query fails, the message is shown and the
            ' flag is set to True, so the caller does not treat the account as last level.
            bolExisteNivInf = False
            ' A connection string is assigned on every call because the Finally block disposes
            ' cnnBDCnt2 each time.
            cnnBDCnt2.ConnectionString = modstrcnnBDCnt
            cnnBDCnt2.Open()

            cmdNivInf = New SqlCommand(strNivInf, cnnBDCnt2)
            dapNivInf.SelectCommand = New SqlCommand(strNivInf, cnnBDCnt2)
            ' Only HasRows is checked; no row is read.
            darNivInf = cmdNivInf.ExecuteReader

            If darNivInf.HasRows Then
                bolExisteNivInf = True
            End If

        Catch ex As Exception
            bolExisteNivInf = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNivInf.Dispose()
            dapNivInf.Dispose()
            If darNivInf IsNot Nothing Then darNivInf.Close()
            cnnBDCnt2.Close()
            cnnBDCnt2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the major-account name for the first plain box through sp_NomMayor. Leer_NomCta
    ''' leaves the result in strCtaM123.
    ''' </summary>
    Private Sub Exhibe_Mayor()

        strCtaContab = Me.txtCc1.Text()
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        ' In VB, comparing a String with Nothing treats Nothing as "". An empty result therefore
        ' blanks the label the same way a null result does.
        If strCtaM123 <> Nothing Then
            Me.lblMayor.Text = strCtaM123.Trim
        Else
            Me.lblMayor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The second level is looked up with the first two boxes joined by one space, for example
    ''' "1101 0001". The boxes are not trimmed here.
    ''' </summary>
    Private Sub Exhibe_Sub1()

        strCtaContab = Me.txtCc1.Text() & " " & Me.txtCc2.Text()
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblSub1.Text = strCtaM123.Trim
        Else
            Me.lblSub1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The third level passes three groups to sp_NomSubSub.
    ''' </summary>
    Private Sub Exhibe_Sub2()

        strCtaContab = Me.txtCc1.Text() & " " & Me.txtCc2.Text() & " " & Me.txtCc3.Text()
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblSub2.Text = strCtaM123.Trim
        Else
            Me.lblSub2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The fourth level passes all four groups to sp_NomSubSubSub.
    ''' </summary>
    Private Sub Exhibe_Sub3()

        strCtaContab = Me.txtCc1.Text() & " " & Me.txtCc2.Text() & " " _
                       & Me.txtCc3.Text() & " " & Me.txtCc4.Text()
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblSub3.Text = strCtaM123.Trim
        Else
            Me.lblSub3.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' x-set twin of Exhibe_Mayor. It writes to lblMayorx and shares strCtaM123 and strCtaContab
    ''' with the plain set.
    ''' </summary>
    Private Sub Exhibe_Mayorx()

        strCtaContab = Me.txtCc1x.Text()
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblMayorx.Text = strCtaM123.Trim
        Else
            Me.lblMayorx.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub1x()

        strCtaContab = Me.txtCc1x.Text() & " " & Me.txtcc2x.Text()
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblSub1x.Text = strCtaM123.Trim
        Else
            Me.lblSub1x.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub2x()

        strCtaContab = Me.txtCc1x.Text() & " " & Me.txtcc2x.Text() & " " & Me.txtcc3x.Text()
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblSub2x.Text = strCtaM123.Trim
        Else
            Me.lblSub2x.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub3x()

        strCtaContab = Me.txtCc1x.Text() & " " & Me.txtcc2x.Text() & " " _
                       & Me.txtcc3x.Text() & " " & Me.txtcc4x.Text()
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            Me.lblSub3x.Text = strCtaM123.Trim
        Else
            Me.lblSub3x.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Accepts a plain-set key only if its deepest level exists and has no children. Joining with
    ''' spaces and trimming gives 4, 9, 14 or 19 characters for one to four full groups. For
    ''' example, "1101", "0001", "", "" gives "1101 0001" (9), which looks up Mayor and Sub1.
    ''' </summary>
    Private Function ValidaCtaContab() As Boolean

        strCtaContab = (Me.txtCc1.Text & " " & Me.txtCc2.Text & " " & _
                        Me.txtCc3.Text & " " & Me.txtCc4.Text).Trim
        ' Each Exhibe call overwrites strCtaM123, so only the deepest level's lookup decides the
        ' test below. Any other length sets it to "", which the test treats as a missing account.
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

        ' Compared with Nothing, so either a null or an empty name rejects the key.
        If strCtaM123 = Nothing Then
            MessageBox.Show("No existe la cuenta contable " & strCtaContab, _
                            "Cuenta contable no autorizada", MessageBoxButtons.OK, _
                            MessageBoxIcon.Stop)
            Return False
        End If

        ' Verifica_Cc sets bolExisteNivInf for the plain set. True means the account still has
        ' subaccounts and cannot be used.
        Call Verifica_Cc()
        If bolExisteNivInf = True Then
            MessageBox.Show("Solo se permiten cuentas contables de último nivel." & _
                             Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & _
                             strDesc & Chr(13) & "tiene subcuentas. ", _
                            "Cuenta contable no autorizada", MessageBoxButtons.OK, _
                            MessageBoxIcon.Stop)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Same as ValidaCtaContab for the x set. An all-blank x key skips every check and returns
    ''' True.
    ''' </summary>
    Private Function ValidaCtaContabX() As Boolean

        strCtaContab = (Me.txtCc1x.Text & " " & Me.txtcc2x.Text & " " & _
                        Me.txtcc3x.Text & " " & Me.txtcc4x.Text).Trim
        If strCtaContab <> "" Then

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

            If strCtaM123 = Nothing Then
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, _
                                "Cuenta contable no autorizada", MessageBoxButtons.OK, _
                                MessageBoxIcon.Stop)
                Return False
            End If

            ' Verifica_Ccx rebuilds strCtaContab and strDesc, so the message below shows the
            ' spaced key and the description it read last.
            Call Verifica_Ccx()
            If bolExisteNivInf = True Then
                MessageBox.Show("Solo se permiten cuentas contables de último nivel." & _
                                 Chr(13) & "La cuenta " & Chr(13) & strCtaContab & " " & _
                                 strDesc & Chr(13) & "tiene subcuentas. ", _
                                "Cuenta contable no autorizada", MessageBoxButtons.OK, _
                                MessageBoxIcon.Stop)
                Return False
            End If

        End If
        Return True
    End Function

    ''' <summary>
    ''' Splits the spaced key in strCtaContab into the four plain boxes. Positions 1, 6, 11 and 16
    ''' skip the single separators. For example, "1101 0001 0002" (14) fills three boxes.
    ''' </summary>
    Private Sub Exhibe_CtaContab()
        strCtaContabX = strCtaContab.Trim

        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""
        Call Inicializa_MensajeCuenta()

        ' Lengths other than 4, 9, 14 or 19 leave every box blank, because the boxes were cleared
        ' above.
        Select Case Len(strCtaContabX)
            Case 4
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
                Me.txtCc2.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
                Me.txtCc2.Text = Mid(strCtaContabX, 6, 4)
                Me.txtCc3.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                Me.txtCc1.Text = Mid(strCtaContabX, 1, 4)
                Me.txtCc2.Text = Mid(strCtaContabX, 6, 4)
                Me.txtCc3.Text = Mid(strCtaContabX, 11, 4)
                Me.txtCc4.Text = Mid(strCtaContabX, 16, 4)
        End Select

        ' Stores the trimmed key back into strCtaContab so later routines see it without padding.
        strCtaContab = strCtaContabX
    End Sub

    ''' <summary>
    ''' Same splitting as Exhibe_CtaContab, but it takes strCtaComp and fills the x boxes.
    ''' </summary>
    Private Sub Exhibe_CtaComp()
        strCtaContabX = strCtaComp.Trim

        txtCc1x.Text = ""
        txtcc2x.Text = ""
        txtcc3x.Text = ""
        txtcc4x.Text = ""
        Call Inicializa_MensajeCuentax()

        Select Case Len(strCtaContabX)
            Case 4
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                Me.txtcc2x.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                Me.txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                Me.txtcc3x.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                Me.txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                Me.txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                Me.txtcc3x.Text = Mid(strCtaContabX, 11, 4)
                Me.txtcc4x.Text = Mid(strCtaContabX, 16, 4)
        End Select

        strCtaComp = strCtaContabX

    End Sub

#End Region

#Region " Rutinas para verificar Conexión "
    ''' <summary>
    ''' Returns "" when cnnBDCnt is already open or opens successfully; otherwise it returns the
    ''' exception message. A successful probe closes and disposes the connection, so no connection
    ''' is left open.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        Dim strErr As String

        ' An already-open connection is reported as working and is left as it is.
        If cnnBDCnt.State = ConnectionState.Open Then
            Return ""
        Else
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                strErr = ""
            Catch ex As Exception
                strErr = ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        End If

        Return strErr

    End Function

    ''' <summary>
    ''' Fills ctrlMenu slots 1 to 3. This must run before Autoriza_Opciones, which indexes the same
    ''' array.
    ''' </summary>
    Private Sub Carga_controles()   'Opciones en menú principal
        Me.ctrlMenu(1) = Me.mnuAltaCtaContab
        Me.ctrlMenu(2) = Me.mncAltaCiudades
        Me.ctrlMenu(3) = Me.mnuAltGpo
    End Sub

    ''' <summary>
    ''' Maps each menu slot to one character position of modOpciones: slot 1 uses position 28, slot
    ''' 2 uses 5, slot 3 uses 6. Slots above 3 up to intMaxOpc are left unchanged.
    ''' </summary>
    Private Sub Autoriza_Opciones()

        For intJ = 1 To intMaxOpc
            Select Case intJ
                Case 1                      '"frmAltaCtaContab")
                    intAut = 28
                    Call Autoriza_opcion()
                Case 2                      '"frmAltCiudad"
                    intAut = 5
                    Call Autoriza_opcion()
                Case 3                      '"frmCobradorAlta"  Cobradores
                    intAut = 6
                    Call Autoriza_opcion()
                Case Else

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Reads the shared intAut and intJ set by the loop above. Only the character "1" enables the
    ''' option. If modOpciones is too short, Mid returns "" and the option is disabled.
    ''' </summary>
    Private Sub Autoriza_opcion()

        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Sets the connection state through three checks in order, and a later check can override an
    ''' earlier one. A failed probe disables the link. A working link is disabled again if the
    ''' current month is marked audited. The manual switch in modVecCxc disables it in either case.
    ''' The final staCnx is copied to modStaCnx.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()

        If PruebaConexion_BDCnt("", "", "") <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & _
                          modstrBDCnt & " sin conexión."

            ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Inactivada." & _
                           Chr(13) & "Sin conexión a la Base de Datos.")

            ToolTip1.SetToolTip(Me.PictureBox2, "Conexión a Contabilidad Inactivada.  " & _
                                Chr(13) & modstrBDCnt)

            ' staCnx, modIntCnx and mIntCnt always change together, "0"/0 for disabled and "1"/1
            ' for enabled.
            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & _
                       modstrBDCnt & " con conexión."

            ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Activada." & _
                                             Chr(13) & "Con conexión a la Base de Datos.")
            ToolTip1.SetToolTip(Me.PictureBox2, "Conexión a Contabilidad Activada.  " & _
                                Chr(13) & modstrBDCnt)

            staCnx = "1"
            modIntCnx = 1
            mIntCnt = 1
            lblBDCnt.ForeColor = Color.Green

            ' Loads modVecAud, which the audit test below reads.
            Call Leer_ParametrosCnt()       ' Lee Parámetros de Contabilidad


            ' The audit vector holds one character per month, indexed by the operating month. For
            ' example, with modMesOpe "3" and modVecAud "0010", the third character is "1", so the
            ' month counts as audited.
            If Mid(modVecAud, CInt(modMesOpe), 1) = "1" Then
                lblMsgBD.ForeColor = Color.Red
                lblMsgBD.Text = "Interfase a Contabilidad Inactivada. a " & _
                              modstrBDCnt & " sin conexión."

                ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Inactivada." & _
                              Chr(13) & "Si hay conexión a la Base de Datos, " & _
                              Chr(13) & "pero no se permiten movimientos porque" & _
                              Chr(13) & "el mes contable está auditado.")
                ToolTip1.SetToolTip(Me.PictureBox2, "Conexión a Contabilidad Inactivada. Mes auditadol. " & _
                                              Chr(13) & modstrBDCnt)

                staCnx = "0"
                modIntCnx = 0
                mIntCnt = 0
                lblBDCnt.ForeColor = Color.Red

            End If
        End If

        ' This check runs even when the connection test failed. A leading "0" in modVecCxc forces
        ' the disabled state.
        If Mid(modVecCxc, 1, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & _
                          modstrBDCnt & " sin conexión."

            ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad Inactivada." & _
                          Chr(13) & "La conexión a la Base de Datos está " & _
                          Chr(13) & "inactivada en forma manual." & _
                          Chr(13) & "Opción en parámetros.")
            ToolTip1.SetToolTip(Me.PictureBox2, "Conexión a Contabilidad Inactivada. Manual. " & _
                                          Chr(13) & modstrBDCnt)

            staCnx = "0"
            modIntCnx = 0
            mIntCnt = 0
            lblBDCnt.ForeColor = Color.Red
        End If

        modStaCnx = staCnx
    End Sub

    ''' <summary>
    ''' Reads the CntPrm row for strClaveCnt and takes its third column (ordinal 2) as modVecAud.
    ''' bolExisteRegistro becomes True only when that value is read. With no row, modVecAud keeps
    ''' its previous value.
    ''' </summary>
    Private Sub Leer_ParametrosCnt()
        Try
            bolExisteRegistro = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            '       Vector de control de auditoria
            strPrm = "SELECT * FROM CntPrm WHERE CntPrm_Cve = " & PreparaStr(strClaveCnt) & ""
            cmdCnt = New SqlCommand(strPrm, cnnBDCnt)
            dapCnt.SelectCommand = New SqlCommand(strPrm, cnnBDCnt)
            darCnt = cmdCnt.ExecuteReader
            If darCnt.HasRows Then
                If darCnt.Read Then
                    ' The inner Try lets a failed GetString, such as a non-string column, show its
                    ' own message while the Finally block still closes the reader and the
                    ' connection.
                    Try
                        modVecAud = darCnt.GetString(2)
                        bolExisteRegistro = True
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "Status", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
        Finally
            cmdCnt.Dispose()
            dapCnt.Dispose()
            If darCnt IsNot Nothing Then darCnt.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub
#End Region

End Class
End Namespace
