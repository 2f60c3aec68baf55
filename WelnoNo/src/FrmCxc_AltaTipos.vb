' Maintains receivables movement types (table CxcTip), each keyed by a three-digit code and
' holding a description, a nature chosen in cmbNat, a group from OpeGpo, a main accounting account
' and a complementary one. Each account is entered in four segment boxes of four digits, and the
' main account is required only when modStaCnx is "1". Typing a full code loads the record through
' Leer_Tip. The toolbar then saves it as an UPDATE or INSERT, clears the form, or deletes the
' record after checking CxcCdx for movements that use it. Account boxes check each level against
' the accounting database as soon as it is full, and Verifica_Cc/Verifica_Ccx decide whether a
' code is a last-level account. The helpers pass data through shared fields instead of parameters:
' strCtaContab is scratch for both accounts, strCtaM123 holds the last name lookup, strDesc the
' last catalog description, and bolExisteNivInf/bolExisteCnt the level checks, so callers save and
' restore strCtaContab around calls that overwrite it.
Imports System.Data.SqlClient

Namespace WelnoNo
''' <summary>
''' The whole editing state lives in the fields below and in the controls; no method receives the
''' record as a parameter, so the order in which handlers run decides what each shared field holds.
''' </summary>
Public Class frmCxc_AltaTipos

    ''' <summary>
    ''' Designer constructor only; loading messages, permissions and layout happens in the Load
    ''' handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Inicio de variables "

    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Connection objects are kept as fields and reused: each reader sets ConnectionString, opens,
    ''' and closes and disposes in its Finally, so no connection stays open between user actions.
    ''' cnnBDCxc is shared by Leer_Trans and Actualiza_datosCxc, which never run nested.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDCxc As New SqlConnection
    Dim cnnBDOpeGpo As New SqlConnection
    Dim cnnBDCxcTip As New SqlConnection
    Dim cnnBDOpeTrans As New SqlConnection
    Dim dapCxc As New SqlDataAdapter

    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String

    Dim dapTip As New SqlDataAdapter
    Dim cmdTip As New SqlCommand
    Dim darTip As SqlDataReader
    Dim dasTip As New DataSet
    Dim strTip As String

    Dim dapTrans As New SqlDataAdapter
    Dim darTrans As SqlDataReader
    Dim cmdTrans As New SqlCommand
    Dim strTrans As String
    ''' <summary>
    ''' Set by Leer_Trans: True when at least one CxcCdx row uses the current type, which blocks
    ''' deletion.
    ''' </summary>
    Dim bolExiste As Boolean

    Dim cmdDatos As New SqlCommand
    Dim strDatos As String

    Dim cnnBDCnt As New SqlConnection
    Dim cnnBDCnt2 As New SqlConnection
    Dim cnnBDCntNomCta As New SqlConnection
    Dim cmdNomCta As New SqlCommand
    Dim strNomCta As String
    ''' <summary>
    ''' Shared scratch strings. strCtaContab is overwritten by the account lookups of both account
    ''' groups; strCtaContabX, strCtaContabY and strCtaContabAnt carry it across calls that change
    ''' it. strCtaM123 receives the scalar from the name procedures and is Nothing when nothing came
    ''' back.
    ''' </summary>
    Dim strCtaM123, strCtaContab, strCtaContabX, strCtaContabY, strDescContab, strDesc, strDescX, strCtaContabAnt, staCnx As String
    Dim strCtaComp, strCtaCompX, strDescComp As String
    ''' <summary>
    ''' bolExisteNivInf is True when the account being checked has children or could not be checked;
    ''' bolExisteCnt is True when the exact code exists in CntCat. Both are shared by the main and
    ''' complementary checks and reflect whichever ran last.
    ''' </summary>
    Dim bolExisteNivInf, bolExisteCnt As Boolean
    Dim dapCuenta As New SqlDataAdapter
    Dim cmdCuenta As New SqlCommand
    Dim darCuenta As SqlDataReader
    Dim strCuenta As String
    Dim dapNivInf As New SqlDataAdapter
    Dim cmdNivInf As New SqlCommand
    Dim darNivInf As SqlDataReader
    Dim strNivInf As String

    Dim claRegSeg As New claseRegistraSeguridad
    Dim bolExisteRegistro As Boolean
    Dim intMensaje As Integer
    ''' <summary>
    ''' Untyped so it can hold the DialogResult from MessageBox.Show; Proceso_borrar compares it
    ''' late-bound with MsgBoxResult.Yes.
    ''' </summary>
    Dim Respuesta
    Dim bolError As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolExisteTip As Boolean

    Dim intI As Integer
    Dim strTemporal As String
    ''' <summary>
    ''' Eleven slots, 0 to 10; Msg_Error fills 0 through 7. ValidaCampos shows slots 0 and 1 and
    ''' Leer_Gpo shows slot 6.
    ''' </summary>
    Dim MsgErr(10) As String

    Dim intAut As Integer
    Dim intJ As Integer
    ''' <summary>
    ''' intMaxOpc bounds the loop in Autoriza_Opciones; ctrlMenu is indexed from 1 to match intJ, so
    ''' element 0 is never assigned.
    ''' </summary>
    Dim intMaxOpc As Integer = 1
    Dim ctrlMenu(1) As MenuItem
    Dim strClave As String

#End Region

#Region " Form- load "

    ''' <summary>
    ''' Order matters here: MsgErr must be filled before any validation runs, the editing controls
    ''' start disabled until a key is typed, and Carga_controles must run before Autoriza_Opciones,
    ''' which dereferences ctrlMenu(1). Clearing modClaveTip starts the form with no selected type.
    ''' </summary>
    Private Sub frmCxc_AltaTipos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveTip = ""
        Msg_Error()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        Carga_controles()
        Autoriza_Opciones()
        Dim objResizeForm As New claseResizeForm
        ' The form is scaled with the module-wide mWidht and mHeight before CenterToScreen, so
        ' centering uses the final size.
        objResizeForm.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()
        Dim objLogo As New claseLogoSierra
        objLogo.clase_ExhibeLogo()
        ' Logo and icon are optional; any failure is swallowed so the form still opens without
        ' them.
        Try
            PicLogo.Image = objLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = objLogo.clase_icon
        Catch ex As Exception
        End Try
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Clears the entry fields once the form has closed.
    ''' </summary>
    Private Sub frmCxc_AltaTipos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        txtCve.Focus()
    End Sub

#End Region

#Region " Clave "

    Private Sub txtCve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        ' A type code is complete at three characters. Only then is the record loaded, which is
        ' why txtCve_KeyDown left-pads shorter entries with zeros.
        If Len(txtCve.Text) = 3 Then
            ' Controls are enabled before Leer_Tip because the values it assigns raise handlers
            ' such as txtGpo_TextChanged, which moves focus to txtDes, and focus only lands on
            ' enabled controls.
            ActivarInactivar_controles(True)
            Leer_Tip()
            ' Code 001 is the reserved record that BorrarToolStripButton_Click refuses to delete.
            ' Here its nature is locked and the delete button is turned off, while the
            ' description, group and accounts stay editable.
            If txtCve.Text = "001" Then
                cmbNat.Enabled = False
                BorrarToolStripButton.Enabled = False
                lbl001.Visible = True
            Else
                lbl001.Visible = False
            End If
            ' Locking the key keeps the loaded record and the key in step until Save, New or
            ' Up/Escape in txtDes unlocks it.
            txtCve.Enabled = False
            txtDes.Focus()
        End If
    End Sub
    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        Select Case e.KeyChar
            ' Enter, Tab and Escape are discarded as characters; Enter is acted on in KeyDown,
            ' which fires before KeyPress.
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                ' Only characters Char.IsNumber accepts and control characters such as Backspace
                ' get through; everything else is marked handled and never reaches the box.
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                    'elemento numérico o pulso de borrado, continuar sin problema
                Else
                    'caracter inválido, no dejarlo pasar
                    e.Handled = True
                End If
        End Select
    End Sub
    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        ' Enter or Down completes a short code. For example, "7" becomes StrDup(2, "0") & "7" =
        ' "007", and that assignment raises TextChanged, which loads the record. An empty box
        ' keeps the focus.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            If Len(txtCve.Text) = 0 Then
                txtCve.Focus()
            Else
                txtCve.Text = StrDup(3 - Len(txtCve.Text), "0") & txtCve.Text
            End If
        End If
    End Sub

#End Region

#Region " Descripción "

    Private Sub txtDes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyUp
        ' Up or Escape abandons the current record without saving and returns to the key box.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_camposTxt()
            ActivarInactivar_controles(False)
            txtCve.Enabled = True
            txtCve.Focus()
        End If
    End Sub
    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        ' Enter or Down moves on to the nature combo.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            cmbNat.Focus()
        End If
    End Sub

#End Region

#Region " Grupos "

    Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        ' The lookup fires only when the box is full (MaxLength), so partial group codes are never
        ' queried.
        If Len(txtGpo.Text) = txtGpo.MaxLength Then
            Leer_Gpo()
            If bolExisteGpo Then
                txtDes.Focus()
            Else
                Beep()
                ' This group-specific text replaces the MsgErr(6) mark that Leer_Gpo has just set
                ' on the same box.
                ErrorProv.SetError(txtGpo, "No existe el grupo")
            End If
        End If
    End Sub
    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' A three-character group moves on, and an empty box keeps the focus. One or two
            ' characters are padded, for example "4" becomes "004". When 3 is the box's MaxLength,
            ' that padding raises TextChanged and runs the lookup.
            If Len(txtGpo.Text) = 3 Then
                txtDes.Focus()
            ElseIf Len(txtGpo.Text) = 0 Then
                txtGpo.Focus()
            Else
                txtGpo.Text = StrDup(3 - Len(txtGpo.Text), "0") & txtGpo.Text
            End If
        End If
    End Sub
    Private Sub txtGpo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub
    Private Sub txtGpo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyUp
        ' Up or Escape moves back to the nature combo.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            cmbNat.Focus()
        End If
    End Sub

#End Region

#Region " Menús contextuales "

    Private Sub mnuConTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConTip.Click
        ' modNat, a module-wide value, is set to 0 before the search dialog opens. Afterwards
        ' modClaveTip is read back: an empty value keeps the focus on the key. Otherwise the code
        ' is assigned to txtCve, which raises TextChanged and loads the record when the code has
        ' three characters.
        modNat = 0
        Dim frmForma As New frmCxc_ConsultarTipos
        frmForma.ShowDialog()
        If modClaveTip = "" Then
            txtCve.Focus()
        Else
            txtCve.Text = modClaveTip
        End If
    End Sub
    Private Sub mnuConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        ' The picked group code comes back through modClaveGpo. Assigning it to txtGpo raises
        ' TextChanged, which runs Leer_Gpo when the code fills the box.
        Dim frmForma As New frmCxc_ConsultaGrupos
        frmForma.ShowDialog()
        If modClaveGpo = "" Then
            txtGpo.Focus()
        Else
            txtGpo.Text = modClaveGpo
        End If
    End Sub

#End Region

#Region " Lectura de bases "

    ''' <summary>
    ''' Looks up the group code in OpeGpo on the operations database and shows its name (column 1)
    ''' in lblGpo. Proceso_grabar stores that label text as CxcTip_Dgp. bolExisteGpo ends True only
    ''' when a row was read and its name converted.
    ''' </summary>
    Private Sub Leer_Gpo()
        lblGpo.Text = ""
        bolExisteGpo = False
        Try
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            ' PreparaStr quotes the code, so 004 becomes '004'; a blank box would yield the bare
            ' NULL keyword, and that comparison matches no row.
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtGpo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows Then
                If darGpo.Read() Then
                    Try
                        ' GetString throws on a null name; that case is treated the same as a
                        ' missing group.
                        lblGpo.Text = darGpo.GetString(1).Trim
                        bolExisteGpo = True
                    Catch exc As Exception
                        lblGpo.Text = ""
                    End Try
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' darGpo is Nothing until the first ExecuteReader succeeds; the check avoids a
            ' NullReferenceException when the first call fails before that.
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
        ' Runs after the Finally, so the error mark reflects the outcome whether the query
        ' succeeded, found nothing or failed.
        If bolExisteGpo = False Then
            Beep()
            ErrorProv.SetError(txtGpo, MsgErr(6))
        Else
            ErrorProv.SetError(txtGpo, "")
        End If
    End Sub

    ''' <summary>
    ''' Loads the CxcTip row for the code in txtCve. Each column is read in its own Try, so one null
    ''' column only blanks its own field. bolExisteTip makes Proceso_grabar choose UPDATE or INSERT.
    ''' If the query fails, the message is shown and bolExisteTip stays False, so a later save tries
    ''' an INSERT.
    ''' </summary>
    Private Sub Leer_Tip()
        bolExisteTip = False
        Try
            cnnBDCxcTip.ConnectionString = modstrcnnBDCxc
            cnnBDCxcTip.Open()
            ' For example, code 005 produces WHERE CxcTip_Tip = '005'.
            strTip = "SELECT * FROM CxcTip WHERE CxcTip_Tip = " & PreparaStr(txtCve.Text)
            cmdTip = New SqlCommand(strTip, cnnBDCxcTip)
            dapTip.SelectCommand = New SqlCommand(strTip, cnnBDCxcTip)
            darTip = cmdTip.ExecuteReader()
            If darTip.HasRows Then
                If darTip.Read() Then
                    Try
                        txtDes.Text = darTip.GetString(1).Trim
                    Catch exc As Exception
                        txtDes.Text = ""
                    End Try
                    Try
                        ' The nature is stored as text and converted implicitly to the combo
                        ' index, so "0" selects the first item and "1" the second. A null,
                        ' non-numeric or out-of-range value clears the combo. A new selection
                        ' raises cmbNat_SelectedIndexChanged, which enables the account frames
                        ' only for index 0.
                        cmbNat.SelectedIndex = darTip.GetString(2)
                    Catch exc As Exception
                        cmbNat.Text = Nothing
                    End Try
                    Try
                        ' When the code fills the box, this assignment raises txtGpo_TextChanged,
                        ' which runs Leer_Gpo to fill lblGpo and moves focus to txtDes.
                        txtGpo.Text = darTip.GetString(3).Trim
                    Catch exc As Exception
                        txtGpo.Text = ""
                    End Try
                    Try
                        ' Column 6 holds the main account in its spaced form, for example "1105
                        ' 0001 0002". Columns 4 and 5 are not read here.
                        strCtaContab = darTip.GetString(6).Trim
                    Catch exc As Exception
                        strCtaContab = ""
                    End Try
                    ' Exhibe_CtaContab splits the code into the four boxes. Filling a box to its
                    ' MaxLength raises that box's TextChanged, which validates the level and
                    ' overwrites strCtaContab; Exhibe_CtaContab restores the value before
                    ' returning.
                    Exhibe_CtaContab()
                    Try
                        strDescContab = darTip.GetString(7).Trim
                    Catch exc As Exception
                        strDescContab = ""
                    End Try
                    ' strCtaContabY keeps the main account across Exhibe_CtaComp, whose box
                    ' assignments raise the complementary TextChanged handlers; those handlers
                    ' also write strCtaContab. The value is restored further down.
                    strCtaContabY = strCtaContab

                    Try
                        strCtaComp = darTip.GetString(8).Trim
                    Catch exc As Exception
                        strCtaComp = ""
                    End Try
                    Exhibe_CtaComp()

                    Try
                        strDescComp = darTip.GetString(9).Trim
                    Catch exc As Exception
                        strDescComp = ""
                    End Try
                    strCtaContab = strCtaContabY
                    ' The boxes are refilled by fixed positions only when staCnx is "1". The
                    ' starts 1, 6, 11 and 16 skip the separating spaces: "1105 0001 0002" gives
                    ' "1105", "0001", "0002", and an empty fourth box because Mid past the end
                    ' returns "".
                    If staCnx = "1" Then
                        Try
                            strCtaContabX = strCtaContab
                            txtCc1.Text = Mid(strCtaContabX, 1, 4)
                            txtCc2.Text = Mid(strCtaContabX, 6, 4)
                            txtCc3.Text = Mid(strCtaContabX, 11, 4)
                            txtCc4.Text = Mid(strCtaContabX, 16, 4)
                        Catch ex As Exception

                        End Try
                        Try
                            strCtaContabX = strCtaComp
                            txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                            txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                            txtcc3x.Text = Mid(strCtaContabX, 11, 4)
                            txtcc4x.Text = Mid(strCtaContabX, 16, 4)
                        Catch ex As Exception

                        End Try
                    End If

                    ' Set last, so an exception escaping the reads above leaves the type treated
                    ' as new.
                    bolExisteTip = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            ' Cleanup runs whether or not a row was found, and the reader is closed before its
            ' connection.
            cmdTip.Dispose()
            dapTip.Dispose()
            If darTip IsNot Nothing Then darTip.Close()
            cnnBDCxcTip.Close()
            cnnBDCxcTip.Dispose()
        End Try
    End Sub

#End Region

#Region " Proceso grabar/cancelar/borrar "

    ''' <summary>
    ''' Saves the loaded type. A validation failure or a failed statement exits without clearing the
    ''' form, so the user can correct the entry. After a successful save, the form is cleared and the
    ''' key unlocked.
    ''' </summary>
    Private Sub Proceso_grabar()
        ' ValidaCampos covers the description and the nature.
        If ValidaCampos() = False Then
            Exit Sub
        End If
        ' modStaCnx, a module-wide switch, turns the main account on. With "1", ValidaCtaContab
        ' demands a valid last-level account and leaves the spaced code in strCtaContab and its
        ' name in strDescContab. Otherwise the code is blanked, and PreparaStr then stores it as
        ' NULL.
        If modStaCnx = "1" Then
            If ValidaCtaContab() = False Then
                Exit Sub
            End If
            strDescX = strDesc.Trim
        Else
            strCtaContab = ""
            strDescX = ""
        End If
        ' The complementary account is rebuilt from its boxes, joined by single spaces and
        ' trimmed. For example, "1105", "0001", "", "" gives "1105 0001". All boxes empty give "",
        ' which PreparaStr turns into NULL.
        strCtaComp = (txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text).Trim

        ' bolExisteTip, set by Leer_Tip, picks UPDATE for a loaded record and INSERT for a new
        ' code.
        If bolExisteTip Then
            Try
                ' The nature is stored as its combo index in text, so index 1 becomes '1'.
                ' lblGpo's text is stored next to the group code, so the group name saved is the
                ' one on screen at the moment of saving.
                strTip = "UPDATE CxcTip SET CxcTip_Des = " & PreparaStr(txtDes.Text.Trim) & " ," & _
                                            "CxcTip_Nat = " & PreparaStr(cmbNat.SelectedIndex.ToString) & " ," & _
                                            "CxcTip_Gpo = " & PreparaStr(txtGpo.Text) & " ," & _
                                            "CxcTip_Dgp = " & PreparaStr(lblGpo.Text.Trim) & " ," & _
                                            "CxcTip_Cta = " & PreparaStr(strCtaContab) & " ," & _
                                            "CxcTip_CtaNom = " & PreparaStr(strDescContab) & " ," & _
                                            "CxcTip_Ct2 = " & PreparaStr(strCtaComp) & " ," & _
                                            "CxcTip_Ct2Nom = " & PreparaStr(strDescComp) & " " & _
                       "WHERE CxcTip_Tip = " & PreparaStr(txtCve.Text.Trim)
                dapTip.UpdateCommand = New SqlCommand(strTip, cnnBDCxc)
                ' strDatos is the only way the statement reaches Actualiza_datosCxc.
                strDatos = strTip
                Actualiza_datosCxc()
                ' modClaveTip keeps the last saved code as a module-wide value.
                modClaveTip = txtCve.Text
                ' strTipo and strActividad are module-wide inputs to Registra_seguridad. The shown
                ' code uses "M" for a change, "A" for a new record and "B" for a deletion, each
                ' with a text naming the code and description.
                strTipo = "M"
                strActividad = "Modificación: Tipo de movimiento, " & txtCve.Text & ", " & txtDes.Text
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                dapCxc.Dispose()
            End Try
        Else
            Try

                ' This is a positional INSERT, so the values must follow the table's column order.
                ' That order matches the ordinals Leer_Tip reads: 1 description, 2 nature, 3
                ' group, 6 and 7 the main account and its name, 8 and 9 the complementary account
                ' and its name. Column 4 receives the group name and column 5 is written as '0'.
                strTip = "INSERT INTO CxcTip VALUES (" & _
                                                       PreparaStr(txtCve.Text.Trim) & "," & _
                                                       PreparaStr(txtDes.Text.Trim) & "," & _
                                                       PreparaStr(cmbNat.SelectedIndex.ToString) & "," & _
                                                       PreparaStr(txtGpo.Text.Trim) & "," & _
                                                       PreparaStr(lblGpo.Text.Trim) & "," & _
                                                       PreparaStr("0") & "," & _
                                                       PreparaStr(strCtaContab) & "," & _
                                                       PreparaStr(strDescContab) & "," & _
                                                       PreparaStr(strCtaComp) & "," & _
                                                       PreparaStr(strDescComp) & ")"
                dapTip.InsertCommand = New SqlCommand(strTip, cnnBDCxc)
                strDatos = strTip
                Actualiza_datosCxc()
                modClaveTip = txtCve.Text
                strTipo = "A"
                strActividad = "Alta: Tipo de movimiento, " & txtCve.Text & ", " & txtDes.Text
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                dapTip.Dispose()
            End Try
        End If
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Discards unsaved edits: clears every field, disables editing and returns to the key box;
    ''' nothing is written.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the loaded type after a Yes/No confirmation. The form is reset afterwards whatever
    ''' the answer or outcome. The guards for code 001 and for existing movements run in the toolbar
    ''' handler before this method is called.
    ''' </summary>
    Private Sub Proceso_borrar()
        intMensaje = 1
        Exhibe_mensaje()
        ' Respuesta holds a DialogResult. The late-bound comparison with MsgBoxResult.Yes works
        ' because both enumerations give Yes the same numeric value.
        If Respuesta = MsgBoxResult.Yes Then
            Try
                ' T-SQL accepts DELETE without FROM; the row is matched by the quoted code.
                strTip = "DELETE CxcTip WHERE CxcTip_Tip = " & PreparaStr(txtCve.Text.Trim)
                dapTip.DeleteCommand = New SqlCommand(strTip, cnnBDCxc)
                strDatos = strTip
                ' A failure here is rethrown into the Catch below, so no deletion is logged.
                Actualiza_datosCxc()

                strTipo = "B"
                strActividad = "Baja: Tipo de movimiento, " & txtCve.Text & ", " & txtDes.Text
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapTip.Dispose()
            End Try
        End If
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub
    ''' <summary>
    ''' Runs strDatos against the operations database rather than the receivables one. Unlike
    ''' Actualiza_datosCxc, it reports errors itself with Err.Number and Err.Description and does
    ''' not rethrow, so its caller carries on as if the statement had succeeded.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the statement in strDatos on the receivables database. Errors are rethrown, so the
    ''' caller's Catch shows them and the change is not logged.
    ''' </summary>
    Private Sub Actualiza_datosCxc()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCxc)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            ' Throw without an argument rethrows the same exception with its original stack trace.
            Throw
        Finally
            ' Cleanup still runs on the rethrow path, so the connection is closed before the
            ' caller shows its message.
            cmdDatos.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

#End Region

#Region " Inicializar_camposTxt/Activar_controles/Valida_comilla "

    ''' <summary>
    ''' One switch for the editing state of everything except the key box. Callers set
    ''' txtCve.Enabled themselves, in the opposite sense. The account frames fraCta and fraCom are
    ''' driven separately by cmbNat_SelectedIndexChanged.
    ''' </summary>
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)
        fraCuenta.Enabled = bolValor
        fraCuentaX.Enabled = bolValor
        txtDes.Enabled = bolValor
        cmbNat.Enabled = bolValor
        txtGpo.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
    End Sub
    ''' <summary>
    ''' Returns the form to an empty record. Clearing the boxes raises their TextChanged handlers,
    ''' but empty text never reaches any length threshold, so no lookup runs. The shared account
    ''' strings are blanked so the next record does not inherit the previous record's codes or
    ''' names.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        txtCc1.Text = "" : txtCc2.Text = "" : txtCc3.Text = "" : txtCc4.Text = ""
        txtCc1x.Text = "" : txtcc2x.Text = "" : txtcc3x.Text = "" : txtcc4x.Text = ""
        strCtaContab = "" : strDescContab = "" : strCtaComp = "" : strDescComp = ""
        ErrorProv.SetError(txtCc1, "")
        Inicializa_MensajeCuenta()
        Inicializa_MensajeCuentax()

        txtCve.Text = "" : txtDes.Text = ""
        ' If this changes the selection, txtCve has just been emptied, so
        ' cmbNat_SelectedIndexChanged disables both account frames.
        cmbNat.Text = Nothing
        txtGpo.Text = "" : lblGpo.Text = ""
        lbl001.Visible = False
    End Sub
    ''' <summary>
    ''' Scans strTemporal one character at a time (Mid is 1-based) and sets bolError at the first
    ''' apostrophe; an empty string leaves it False. For example, "Pago d'x" stops at position 7.
    ''' </summary>
    Private Sub Valida_campoComilla()
        bolError = False
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Turns a value into a SQL literal. Blank or whitespace-only text becomes the bare keyword
    ''' NULL. Otherwise every apostrophe is doubled and the trimmed value is wrapped in quotes: "
    ''' Pago d'x " becomes 'Pago d''x'. The argument must not be Nothing, since Trim is called on
    ''' it.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function
    ''' <summary>
    ''' Checks the description first, then the nature, and stops at the first failure with its error
    ''' mark set; each check that passes clears its mark. Apostrophes are refused here even though
    ''' PreparaStr would escape them.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        If txtDes.Text = "" Then
            Beep()
            ErrorProv.SetError(txtDes, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(txtDes, "")
        strTemporal = txtDes.Text
        Valida_campoComilla()
        If bolError Then
            Beep()
            ErrorProv.SetError(txtDes, MsgErr(1))
            Return False
        End If
        ErrorProv.SetError(txtDes, "")
        ' Only index 0 or 1 is accepted; -1 (nothing selected) fails.
        If cmbNat.SelectedIndex = 0 Or cmbNat.SelectedIndex = 1 Then
            ErrorProv.SetError(cmbNat, "")
        Else
            Beep()
            ErrorProv.SetError(cmbNat, "Debe asignar una naturaleza")
            Return False
        End If
        Return True
    End Function

#End Region

#Region " Menú "

    ''' <summary>
    ''' Fills the shared message table. Other methods refer to these messages by index, so positions
    ''' must not shift.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de TIPO"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub
    ''' <summary>
    ''' intMensaje selects the dialog. Only case 1 writes Respuesta; for any other value Respuesta
    ''' keeps its previous answer.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1 ' Confirmar borrar cuando no hay registros relacionados
                Respuesta = MessageBox.Show("Desea borrar el registro?", _
                                                "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2 ' Registro con registros relacionados, no se permite borrar
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

#End Region

#Region " Verifica registros relacionados "
    ''' <summary>
    ''' Any CxcCdx row that uses this type sets bolExiste, which BorrarToolStripButton_Click uses to
    ''' refuse deletion. Only HasRows is consulted and no row is read. If the query fails, the
    ''' message is shown and bolExiste stays False.
    ''' </summary>
    Private Sub Leer_Trans()
        bolExiste = False
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strTrans = "SELECT * FROM CxcCdx WHERE CxcCdx_Tip = " & PreparaStr(txtCve.Text)
            cmdTrans = New SqlCommand(strTrans, cnnBDCxc)
            dapTrans.SelectCommand = New SqlCommand(strTrans, cnnBDCxc)
            darTrans = cmdTrans.ExecuteReader()
            If darTrans.HasRows Then
                bolExiste = True
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdTrans.Dispose()
            dapTrans.Dispose()
            If darTrans IsNot Nothing Then darTrans.Close()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

#End Region

#Region "DataGrid CtaConRec "  'Cuenta Principal

    ''' <summary>
    ''' When the major segment fills the box, sp_NomMayor is asked for its name. On success the name
    ''' goes to lblMayor and focus moves on; otherwise the text is selected for retyping.
    ''' </summary>
    Private Sub txtCc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        If Len(txtCc1.Text) = txtCc1.MaxLength Then
            strCtaContab = txtCc1.Text
            ' The procedure call is built as text, for example EXEC sp_NomMayor '1105'.
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            ' Comparing a String with Nothing is a string comparison in VB, so both "no row" and
            ' an empty name count as missing.
            If strCtaM123 <> Nothing Then
                lblMayor.Text = strCtaM123.Trim
                txtCc2.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1.SelectAll()
                txtCc1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter or Down advances only with four characters. The major segment is not zero-padded,
    ''' unlike the lower segments.
    ''' </summary>
    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same filter as the key box: digits and control characters only.
    ''' </summary>
    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub

#End Region

#Region " DataGrid CtaConReg "  'Cuenta Principal

    ''' <summary>
    ''' Validates the first two segments as one spaced code, for example "1105 0001", through
    ''' sp_NomSub. On failure the box is emptied, which raises this handler again with empty text
    ''' that does nothing.
    ''' </summary>
    Private Sub txtCc2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc2.TextChanged
        If Len(txtCc2.Text) = txtCc2.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub1.Text = strCtaM123.Trim
                txtCc3.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2.Text = ""
                txtCc2.SelectAll()
                txtCc2.Focus()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Up or Escape steps back one segment.
    ''' </summary>
    Private Sub txtCc2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' With the box empty, the account would be a major, which is refused. The major's catalog
    ''' description is still fetched for the message and left in strDescContab. One to three
    ''' characters are zero-padded, for example "12" becomes "0012", which fills the box and raises
    ''' TextChanged for validation. A full box moves on.
    ''' </summary>
    Private Sub txtCc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc2.Text)
                Case 0
                    strCtaContab = txtCc1.Text
                    Leer_CtaContab()
                    strDescContab = strDesc
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & _
                                            "La cuenta " & txtCc1.Text & " " & strDesc & Chr(13) & _
                                            "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc2.Focus()
                Case 1, 2, 3
                    txtCc2.Text = StrDup(4 - Len(txtCc2.Text), "0") & txtCc2.Text
                ' Select Case accepts a runtime expression here; this case is reached only when
                ' none of the lengths 0 to 3 matched.
                Case txtCc2.MaxLength
                    txtCc3.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Segments must be filled in order: focusing this box while the major is empty sends the focus
    ''' back.
    ''' </summary>
    Private Sub txtCc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.GotFocus
        If Len(txtCc1.Text) = 0 Then
            txtCc1.Focus()
        End If
    End Sub

#End Region

#Region " DataGrid CtaSinNom "  'Cuenta Principal

    ''' <summary>
    ''' Three-segment validation through sp_NomSubSub, for example "1105 0001 0002".
    ''' </summary>
    Private Sub txtCc3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc3.TextChanged
        If Len(txtCc3.Text) = txtCc3.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub2.Text = strCtaM123.Trim
                txtCc4.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc3.Text = ""
                txtCc3.SelectAll()
                txtCc3.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty third segment means a two-segment account is intended, and Verifica_Cc decides.
    ''' With no children and an existing catalog entry, the handler exits and accepts the account.
    ''' With no children and no entry, the second segment is cleared. With children, the last-level
    ''' rule is shown.
    ''' </summary>
    Private Sub txtCc3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc3.Text)
                Case 0
                    Verifica_Cc()
                    If bolExisteNivInf = False Then
                        If bolExisteCnt Then
                            Exit Sub
                        End If
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc2.Text = ""
                        txtCc2.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                                "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc3.Focus()
                    End If

                Case 1, 2, 3
                    txtCc3.Text = StrDup(4 - Len(txtCc3.Text), "0") & txtCc3.Text
                Case txtCc3.MaxLength
                    txtCc4.Focus()
            End Select
        End If
    End Sub
    Private Sub txtCc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Redirects focus to the first incomplete earlier segment. If the major has some text but not
    ''' exactly four characters, the second segment is cleared and receives the focus.
    ''' </summary>
    Private Sub txtCc3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.GotFocus
        If Len(txtCc2.Text) = 0 Then
            If Len(txtCc1.Text) = 0 Then
                txtCc1.Focus()
            Else
                If Len(txtCc1.Text) = 4 Then
                    txtCc2.Focus()
                Else
                    txtCc2.Text = ""
                    txtCc2.Focus()
                End If
            End If
        Else
            If Len(txtCc1.Text) = 4 Then
                txtCc3.Focus()
            Else
                txtCc2.Text = ""
                txtCc2.Focus()
            End If
        End If
    End Sub

#End Region

#Region "DataGrid sinnom "  'Cuenta Principal

    ''' <summary>
    ''' Full four-segment validation through sp_NomSubSubSub. On success the name is also kept in
    ''' strDesc, the field the last-level messages show. Focus stays here because there is no
    ''' further segment.
    ''' </summary>
    Private Sub txtCc4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc4.TextChanged
        If Len(txtCc4.Text) = txtCc4.MaxLength Then
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub3.Text = strCtaM123.Trim
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc4.Text = ""
                txtCc4.SelectAll()
                txtCc4.Focus()
            End If
        End If
    End Sub
    Private Sub txtCc4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty box checks a three-segment account the same way txtCc3_KeyDown checks two. A full
    ''' box runs Verifica_Cc, which treats 16 digits as the deepest level and refreshes the labels
    ''' and strDescContab.
    ''' </summary>
    Private Sub txtCc4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc4.Text)
                Case 0
                    Verifica_Cc()
                    If bolExisteNivInf = False Then
                        If bolExisteCnt Then
                            Exit Sub
                        End If
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Text = ""
                        txtCc4.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Focus()
                    End If
                Case 1, 2, 3
                    txtCc4.Text = StrDup(4 - Len(txtCc4.Text), "0") & txtCc4.Text
                Case txtCc4.MaxLength
                    Verifica_Cc()

            End Select
        End If
    End Sub
    Private Sub txtCc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                    ' Also raises the form's own KeyPress event with the same arguments; the
                    ' character still reaches the box because Handled stays False.
                    MyBase.OnKeyPress(e)
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Sends focus back to the first empty earlier segment; unlike txtCc3_GotFocus, it does not
    ''' check the major's length.
    ''' </summary>
    Private Sub txtCc4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.GotFocus
        If Len(txtCc3.Text) = 0 Then
            If Len(txtCc2.Text) = 0 Then
                If Len(txtCc1.Text) = 0 Then
                    txtCc1.Focus()
                Else
                    txtCc2.Focus()
                End If
            Else
                txtCc3.Focus()
            End If
        End If
    End Sub

#End Region

#Region " ComplementariaX "

    ''' <summary>
    ''' Complementary counterpart of txtCc1_TextChanged. It uses the same strCtaContab scratch, so
    ''' typing a complementary segment replaces the main account's value there until something
    ''' rebuilds it.
    ''' </summary>
    Private Sub txtCc1x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc1x.TextChanged
        If Len(txtCc1x.Text) = txtCc1x.MaxLength Then
            strCtaContab = txtCc1x.Text
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblMayorx.Text = strCtaM123.Trim
                txtcc2x.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1x.SelectAll()
                txtCc1x.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Advances only with a full four-character major, as for the main account.
    ''' </summary>
    Private Sub txtCc1x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtCc1x.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digits and control characters only.
    ''' </summary>
    Private Sub txtCc1x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1x.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub

#End Region

#Region " DataGrid CtaConRecX "

    ''' <summary>
    ''' Two-segment check of the complementary account; a failure empties the box, as in
    ''' txtCc2_TextChanged.
    ''' </summary>
    Private Sub txtCc2x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcc2x.TextChanged
        If Len(txtcc2x.Text) = txtcc2x.MaxLength Then
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub1x.Text = strCtaM123.Trim
                txtcc3x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc2x.Text = ""
                txtcc2x.SelectAll()
                txtcc2x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1x.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors txtCc2_KeyDown, but the major's description lands in strDescComp, the value saved as
    ''' CxcTip_Ct2Nom.
    ''' </summary>
    Private Sub txtCc2x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc2x.Text)
                Case 0
                    strCtaContab = txtCc1x.Text
                    Leer_CtaContab()
                    strDescComp = strDesc
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & _
                                            "La cuenta " & txtCc1x.Text & " " & strDesc & Chr(13) & _
                                            "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcc2x.Focus()

                Case 1, 2, 3
                    txtcc2x.Text = StrDup(4 - Len(txtcc2x.Text), "0") & txtcc2x.Text
                Case txtcc2x.MaxLength
                    txtcc3x.Focus()
            End Select
        End If
    End Sub

    Private Sub txtCc2x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc2x.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps complementary segments in order: an empty major pulls the focus back to it.
    ''' </summary>
    Private Sub txtCc2x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc2x.GotFocus
        If Len(txtCc1x.Text) = 0 Then
            txtCc1x.Focus()
        End If
    End Sub

#End Region

#Region " DataGrid CtaSinNomx "

    Private Sub txtCc3x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcc3x.TextChanged
        If Len(txtcc3x.Text) = txtcc3x.MaxLength Then
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub2x.Text = strCtaM123.Trim
                txtcc4x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc3x.Text = ""
                txtcc3x.SelectAll()
                txtcc3x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtcc2x.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses Verifica_Ccx, which fills the complementary labels and strDescComp. bolExisteNivInf and
    ''' bolExisteCnt are the same fields the main account checks use.
    ''' </summary>
    Private Sub txtCc3x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc3x.Text)
                Case 0
                    Verifica_Ccx()
                    If bolExisteNivInf = False Then
                        If bolExisteCnt Then
                            Exit Sub
                        End If
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc2x.Text = ""
                        txtcc2x.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                                "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                                "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc3x.Focus()
                    End If
                Case 1, 2, 3
                    txtcc3x.Text = StrDup(4 - Len(txtcc3x.Text), "0") & txtcc3x.Text
                Case txtcc3x.MaxLength
                    txtcc4x.Focus()
            End Select
        End If
    End Sub

    Private Sub txtCc3x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc3x.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same redirection rules as txtCc3_GotFocus, applied to the complementary boxes.
    ''' </summary>
    Private Sub txtCc3x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc3x.GotFocus
        If Len(txtcc2x.Text) = 0 Then
            If Len(txtCc1x.Text) = 0 Then
                txtCc1x.Focus()
            Else
                If Len(txtCc1x.Text) = 4 Then
                    txtcc2x.Focus()
                Else
                    txtcc2x.Text = ""
                    txtcc2x.Focus()
                End If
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

#End Region

#Region "DataGrid sinnom "

    ''' <summary>
    ''' Stores the name in strDesc, the same field the main account uses, so the last successful
    ''' four-segment lookup of either account is what the messages show.
    ''' </summary>
    Private Sub txtCc4x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcc4x.TextChanged
        If Len(txtcc4x.Text) = txtcc4x.MaxLength Then
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblSub3x.Text = strCtaM123.Trim
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc4x.Text = ""
                txtcc4x.SelectAll()
                txtcc4x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtcc3x.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same decisions as txtCc4_KeyDown, through Verifica_Ccx.
    ''' </summary>
    Private Sub txtCc4x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc4x.Text)
                Case 0
                    Verifica_Ccx()
                    If bolExisteNivInf = False Then
                        If bolExisteCnt Then
                            Exit Sub
                        End If
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc4x.Text = ""
                        txtcc4x.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc4x.Focus()
                    End If
                Case 1, 2, 3
                    txtcc4x.Text = StrDup(4 - Len(txtcc4x.Text), "0") & txtcc4x.Text
                Case txtcc4x.MaxLength
                    Verifica_Ccx()
            End Select
        End If
    End Sub

    Private Sub txtCc4x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc4x.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter), ChrW(Keys.Tab), ChrW(Keys.Escape)
                e.Handled = True
            Case Else
                If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
                    ' Forwards the key to the form's KeyPress event as well, without stopping it.
                    MyBase.OnKeyPress(e)
                Else
                    'caracter inválido
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sends focus to the first empty earlier complementary segment.
    ''' </summary>
    Private Sub txtCc4x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.GotFocus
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

#End Region

#Region " Lee_NomCta/Lee_CtaContab "

    ''' <summary>
    ''' Executes the procedure call prepared in strNomCta on the accounting database and keeps the
    ''' first column of the first row in strCtaM123. The field is reset to Nothing first, so no row,
    ''' a value that cannot be converted or a failed call all leave Nothing, which callers read as a
    ''' missing account.
    ''' </summary>
    Private Sub Leer_NomCta()
        strCtaM123 = Nothing
        Try
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()

            cmdNomCta = New SqlCommand(strNomCta, cnnBDCntNomCta)
            ' ExecuteScalar returns Nothing when no row comes back; the Object result is converted
            ' implicitly to String.
            strCtaM123 = cmdNomCta.ExecuteScalar()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Exact-match lookup of strCtaContab in CntCat. The code must be in the stored spaced form,
    ''' such as "1105 0001", not the joined "11050001". strDesc receives the description from column
    ''' 1, and bolExisteCnt becomes True only when a row was read.
    ''' </summary>
    Private Sub Leer_CtaContab()
        strDesc = ""
        Try
            bolExisteCnt = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = " & PreparaStr(strCtaContab)
            cmdCuenta = New SqlCommand(strCuenta, cnnBDCnt)
            dapCuenta.SelectCommand = New SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader()
            If darCuenta.HasRows Then
                If darCuenta.Read() Then
                    ' A null description throws here and is reported by the Catch, leaving
                    ' bolExisteCnt False.
                    strDesc = darCuenta.GetString(1).Trim
                    bolExisteCnt = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdCuenta.Dispose()
            dapCuenta.Dispose()
            If darCuenta IsNot Nothing Then darCuenta.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

#End Region

#Region " Verifica_Cc "

    ''' <summary>
    ''' Decides whether the main account in the boxes is a last-level account and refreshes its
    ''' labels and strDescContab. strClave joins the trimmed boxes without spaces, so its length
    ''' gives the depth: 8 for two segments, 12 for three, 16 for four. Each case reads the parent
    ''' levels' descriptions by cutting strCtaContab down and restoring it from strCtaContabAnt,
    ''' then sets bolExisteNivInf. Any other length leaves bolExisteNivInf True, so a major-only or
    ''' partly typed code never passes as last level.
    ''' </summary>
    Private Sub Verifica_Cc()

        ' For example, boxes "1105", "0001", "", "" give strClave "11050001", length 8.
        strClave = (txtCc1.Text.Trim + txtCc2.Text.Trim + txtCc3.Text.Trim + txtCc4.Text.Trim).Trim
        If Len(strClave) <> 0 Then
            ' Agregar_espacios rebuilds strCtaContab in spaced form from the same boxes; it must
            ' run first because the cases below cut that form by position.
            Agregar_espacios()
            Inicializa_MensajeCuenta()
            bolExisteNivInf = True
            Select Case Len(strClave)
                Case 8
                    ' strCtaContabAnt keeps the full spaced code while strCtaContab is cut to the
                    ' first four characters to read the major's description.
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescContab = strDesc
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' A child of "1105 0001" is any 14-character code whose first 9 characters
                    ' equal it. The length arrives as the quoted string '14', which SQL Server
                    ' converts implicitly to compare with LEN.
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                    Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescContab = strDesc
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    ' Positions 1-4 and 6-9 of the spaced code give the two-segment parent,
                    ' skipping the space at position 5.
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    strDescContab = strDesc
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' With three segments, children are the 19-character codes that share the
                    ' first 14 characters.
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                    Leer_NivelInf()
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescContab = strDesc
                    lblMayor.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    strDescContab = strDesc
                    lblSub1.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab()
                    strDescContab = strDesc
                    lblSub2.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    ' Four segments is the deepest level, so no children query is run.
                    bolExisteNivInf = False
            End Select
            ' Finally reads the full code itself, so bolExisteCnt and strDescContab end up
            ' describing the whole account; the key handlers, ValidaCtaContab and Proceso_grabar
            ' rely on that.
            Leer_CtaContab()
            strDescContab = strDesc
        Else
            ' Nothing typed: the flags keep their previous values and focus returns to the first
            ' box.
            txtCc1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Complementary version of Verifica_Cc: the same depth rules, but descriptions go to
    ''' strDescComp and the x labels. It also rebuilds strCtaContab, so the main account's value
    ''' there is replaced.
    ''' </summary>
    Private Sub Verifica_Ccx()

        strClave = (txtCc1x.Text.Trim + txtcc2x.Text.Trim + txtcc3x.Text.Trim + txtcc4x.Text.Trim).Trim
        If Len(strClave) <> 0 Then
            Agregar_espaciosx()
            Inicializa_MensajeCuentax()
            bolExisteNivInf = True
            Select Case Len(strClave)
                Case 8
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                    Leer_NivelInf()
                Case 12
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblSub1x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                    Leer_NivelInf()
                Case 16
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblSub1x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblSub2x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    bolExisteNivInf = False
                Case 19
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblMayorx.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblSub1x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblSub2x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    strCtaContabAnt = strCtaContab
                    strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4) & " " & Mid(strCtaContab, 16, 4)
                    Leer_CtaContab()
                    strDescComp = strDesc
                    lblSub3x.Text = strDesc
                    strCtaContab = strCtaContabAnt
                    bolExisteNivInf = False
            End Select
            Leer_CtaContab()
            strDescComp = strDesc
        Else
            txtCc1x.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Turns the joined box digits back into the spaced storage form: "110500010002" (12
    ''' characters) becomes "1105 0001 0002". One to four characters are kept as typed. Any other
    ''' length, such as 6 when a segment is half typed, leaves strCtaContab empty.
    ''' </summary>
    Private Sub Agregar_espacios()
        strClave = (txtCc1.Text.Trim + txtCc2.Text.Trim + txtCc3.Text.Trim + txtCc4.Text.Trim).Trim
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
    ''' Same conversion for the complementary boxes, written to the same strCtaContab.
    ''' </summary>
    Private Sub Agregar_espaciosx()
        strClave = (txtCc1x.Text.Trim + txtcc2x.Text.Trim + txtcc3x.Text.Trim + txtcc4x.Text.Trim).Trim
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


#End Region

#Region " Inicializa_MensajeCuenta "

    ''' <summary>
    ''' Clears the main account's level-name labels; each lookup refills its own label afterwards.
    ''' </summary>
    Private Sub Inicializa_MensajeCuenta()
        lblMayor.Text = "" : lblSub1.Text = "" : lblSub2.Text = "" : lblSub3.Text = ""
    End Sub
    ''' <summary>
    ''' Same for the complementary account's labels.
    ''' </summary>
    Private Sub Inicializa_MensajeCuentax()
        lblMayorx.Text = "" : lblSub1x.Text = "" : lblSub2x.Text = "" : lblSub3x.Text = ""
    End Sub


#End Region

#Region " Lee_NivelInf "

    ''' <summary>
    ''' Sets bolExisteNivInf when the query in strNivInf returns any row. It is cleared before
    ''' connecting, and set to True if the query fails, so a failed lookup does not pass as last level.
    ''' </summary>
    Private Sub Leer_NivelInf()
        Try
            bolExisteNivInf = False
            cnnBDCnt2.ConnectionString = modstrcnnBDCnt
            cnnBDCnt2.Open()
            cmdNivInf = New SqlCommand(strNivInf, cnnBDCnt2)
            dapNivInf.SelectCommand = New SqlCommand(strNivInf, cnnBDCnt2)
            darNivInf = cmdNivInf.ExecuteReader()
            ' Only the presence of rows matters; none are read.
            If darNivInf.HasRows Then
                bolExisteNivInf = True
            End If
        Catch exc As Exception
            bolExisteNivInf = True
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdNivInf.Dispose()
            dapNivInf.Dispose()
            If darNivInf IsNot Nothing Then darNivInf.Close()
            cnnBDCnt2.Close()
            cnnBDCnt2.Dispose()
        End Try
    End Sub

#End Region

#Region " Menú contextual "

    ''' <summary>
    ''' Lets the user pick an account from the catalog dialog, which returns it in modClaveCnt in
    ''' spaced form. Cutting at 1, 6, 11 and 16 skips the spaces, and each box filled to its
    ''' MaxLength raises its TextChanged validation. Verifica_Cc then sets strDescContab and the
    ''' level flags; strCtaContabX carries the picked code across that call because it overwrites
    ''' strCtaContab. Any error is swallowed.
    ''' </summary>
    Private Sub mniConCatCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatCta.Click
        Try
            Dim frmForma As New frmCxc_CatCtaDesMay
            frmForma.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1.Focus()
                Exit Sub
            Else
                txtCc1.Text = Mid(modClaveCnt, 1, 4)
                txtCc2.Text = Mid(modClaveCnt, 6, 4)
                txtCc3.Text = Mid(modClaveCnt, 11, 4)
                txtCc4.Text = Mid(modClaveCnt, 16, 4)
                ' The labels are cleared after the boxes are filled, so only the lookups below
                ' decide what they show.
                Inicializa_MensajeCuenta()

                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Verifica_Cc()
                strCtaContab = strCtaContabX
                ' The length of the spaced code decides how many labels to refresh: 4 refreshes
                ' the major only, 9 two levels, 14 three, 19 all four. Any other length sets
                ' strCtaM123 to "".
                Select Case Len(strCtaContab)
                    Case 4
                        Exhibe_Mayor()
                    Case 9
                        Exhibe_Mayor()
                        Exhibe_Sub1()
                    Case 14
                        Exhibe_Mayor()
                        Exhibe_Sub1()
                        Exhibe_Sub2()
                    Case 19
                        Exhibe_Mayor()
                        Exhibe_Sub1()
                        Exhibe_Sub2()
                        Exhibe_Sub3()
                    Case Else
                        strCtaM123 = ""
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for the complementary account, through Verifica_Ccx and the x labels. Cancelling
    ''' the dialog returns focus to the main account's first box.
    ''' </summary>
    Private Sub mniConCatComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatComp.Click
        Try
            Dim frmForma As New frmCxc_CatCtaDesMay
            frmForma.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1.Focus()
                Exit Sub
            Else
                txtCc1x.Text = Mid(modClaveCnt, 1, 4)
                txtcc2x.Text = Mid(modClaveCnt, 6, 4)
                txtcc3x.Text = Mid(modClaveCnt, 11, 4)
                txtcc4x.Text = Mid(modClaveCnt, 16, 4)
                Inicializa_MensajeCuentax()

                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Verifica_Ccx()
                strCtaContab = strCtaContabX
                Select Case Len(strCtaContab)
                    Case 4
                        Exhibe_Mayorx()
                    Case 9
                        Exhibe_Mayorx()
                        Exhibe_Sub1x()
                    Case 14
                        Exhibe_Mayorx()
                        Exhibe_Sub1x()
                        Exhibe_Sub2x()
                    Case 19
                        Exhibe_Mayorx()
                        Exhibe_Sub1x()
                        Exhibe_Sub2x()
                        Exhibe_Sub3x()
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the account-creation form; this menu item is the control Autoriza_Opciones enables or
    ''' disables.
    ''' </summary>
    Private Sub mnuAltaCtaContab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAltaCtaContab.Click
        Dim frmForma As New frmcxc_AltaCtaContab
        frmForma.ShowDialog()
        txtCc1.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Shows the major's name from sp_NomMayor in lblMayor, or blanks the label. It also leaves the
    ''' looked-up code in strCtaContab and the result in strCtaM123, which ValidaCtaContab reads
    ''' after its last Exhibe call.
    ''' </summary>
    Private Sub Exhibe_Mayor()
        strCtaContab = txtCc1.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblMayor.Text = strCtaM123.Trim
        Else
            lblMayor.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same lookup for the first two segments, through sp_NomSub.
    ''' </summary>
    Private Sub Exhibe_Sub1()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub1.Text = strCtaM123.Trim
        Else
            lblSub1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same lookup for three segments, through sp_NomSubSub.
    ''' </summary>
    Private Sub Exhibe_Sub2()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub2.Text = strCtaM123.Trim
        Else
            lblSub2.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same lookup for all four segments, through sp_NomSubSubSub.
    ''' </summary>
    Private Sub Exhibe_Sub3()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub3.Text = strCtaM123.Trim
        Else
            lblSub3.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The x variants read the complementary boxes and write the x labels, sharing strCtaContab and
    ''' strCtaM123 with the main ones.
    ''' </summary>
    Private Sub Exhibe_Mayorx()
        strCtaContab = txtCc1x.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblMayorx.Text = strCtaM123.Trim
        Else
            lblMayorx.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub1x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub1x.Text = strCtaM123.Trim
        Else
            lblSub1x.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub2x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub2x.Text = strCtaM123.Trim
        Else
            lblSub2x.Text = ""
        End If
    End Sub
    Private Sub Exhibe_Sub3x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub3x.Text = strCtaM123.Trim
        Else
            lblSub3x.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Splits a stored spaced account into the boxes by its length: 4 fills one box, 9 two, 14
    ''' three, 19 four, and any other length leaves all four empty. Boxes and labels are cleared
    ''' first so a shorter code keeps no segments from the previous record. The code is copied to
    ''' strCtaContabX because the box assignments raise TextChanged handlers that overwrite
    ''' strCtaContab; it is restored, trimmed, at the end.
    ''' </summary>
    Private Sub Exhibe_CtaContab()
        strCtaContabX = strCtaContab.Trim
        txtCc1.Text = "" : txtCc2.Text = "" : txtCc3.Text = "" : txtCc4.Text = ""
        Inicializa_MensajeCuenta()

        Select Case Len(strCtaContabX)
            Case 4
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
                txtCc2.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
                txtCc2.Text = Mid(strCtaContabX, 6, 4)
                txtCc3.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
                txtCc2.Text = Mid(strCtaContabX, 6, 4)
                txtCc3.Text = Mid(strCtaContabX, 11, 4)
                txtCc4.Text = Mid(strCtaContabX, 16, 4)
        End Select
        strCtaContab = strCtaContabX
    End Sub

    ''' <summary>
    ''' Same split for the complementary account; strCtaComp is set back to the trimmed code at the
    ''' end.
    ''' </summary>
    Private Sub Exhibe_CtaComp()
        strCtaContabX = strCtaComp.Trim
        txtCc1x.Text = "" : txtcc2x.Text = "" : txtcc3x.Text = "" : txtcc4x.Text = ""
        Inicializa_MensajeCuentax()

        Select Case Len(strCtaContabX)
            Case 4
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                txtcc2x.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                txtcc3x.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                txtcc3x.Text = Mid(strCtaContabX, 11, 4)
                txtcc4x.Text = Mid(strCtaContabX, 16, 4)
        End Select
        strCtaComp = strCtaContabX
    End Sub

    ''' <summary>
    ''' The frames fraCta and fraCom are enabled only for nature index 0 and only while a key is
    ''' present. Any other index, or an empty key, disables them.
    ''' </summary>
    Private Sub cmbNat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNat.SelectedIndexChanged
        'Deshabilitar los mayores para abonos únicamente
        If txtCve.Text <> "" Then
            If cmbNat.SelectedIndex = 0 Then
                fraCta.Enabled = True
                fraCom.Enabled = True
            Else
                fraCta.Enabled = False
                fraCom.Enabled = False
            End If
        Else
            fraCta.Enabled = False
            fraCom.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Maps option slot 1 to the account-creation menu item. Autoriza_opcion indexes ctrlMenu with
    ''' intJ, so this must run before Autoriza_Opciones.
    ''' </summary>
    Private Sub Carga_controles()
        ctrlMenu(1) = mnuAltaCtaContab
    End Sub

    ''' <summary>
    ''' Walks option slots 1 to intMaxOpc and gives each slot its position in the module-wide
    ''' permission string modOpciones; slot 1 uses position 28. Autoriza_opcion then enables or
    ''' disables the matching control. intJ and intAut are passed to it through fields.
    ''' </summary>
    Private Sub Autoriza_Opciones()
        For intJ = 1 To intMaxOpc
            Select Case intJ
                Case 1
                    intAut = 28
                    Autoriza_opcion()
            End Select
        Next intJ
    End Sub

    ''' <summary>
    ''' Mid is 1-based, so position 28 is the 28th character. A "1" enables the control. Any other
    ''' character, or a string shorter than 28 characters (Mid then returns ""), disables it.
    ''' </summary>
    Private Sub Autoriza_opcion()
        If Mid(modOpciones, intAut, 1) = "1" Then
            ctrlMenu(intJ).Enabled = True
        Else
            ctrlMenu(intJ).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the main account before saving. The boxes are joined with single spaces and trimmed,
    ''' so the length gives the depth: 4, 9, 14 or 19. Each Exhibe call refreshes one label, and
    ''' strCtaM123 from the deepest call decides whether the code exists. Verifica_Cc then rejects
    ''' accounts that have children, including any major-only account, which it always treats as
    ''' having them. On success, strCtaContab and strDescContab hold the code and name that
    ''' Proceso_grabar stores.
    ''' </summary>
    Private Function ValidaCtaContab() As Boolean
        strCtaContab = (txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text).Trim
        Select Case Len(strCtaContab)
            Case 4
                Exhibe_Mayor()
            Case 9
                Exhibe_Mayor()
                Exhibe_Sub1()
            Case 14
                Exhibe_Mayor()
                Exhibe_Sub1()
                Exhibe_Sub2()
            Case 19
                Exhibe_Mayor()
                Exhibe_Sub1()
                Exhibe_Sub2()
                Exhibe_Sub3()
            Case Else
                ' Forces the check below to fail, since "" equals Nothing in a VB string
                ' comparison. For example, boxes "1105", "", "0002", "" join to "1105  0002",
                ' length 10, which lands here.
                strCtaM123 = ""
        End Select
        If strCtaM123 = Nothing Then
            MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Verifica_Cc()
            ' The message's strDesc was just refreshed by Verifica_Cc with the description of the
            ' full code.
            If bolExisteNivInf Then
                MessageBox.Show("Sólo se permiten cuentas contables de último nivel." & Chr(13) & _
                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function
#Region "Botones de la barra de herramientas"

    ''' <summary>
    ''' Proceso_grabar's own Catch blocks cover only its SQL statements; anything else that escapes
    ''' it is discarded here without a message.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Proceso_grabar()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Nuevo creates nothing by itself: it clears the form so a new key can be typed.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletion guards run in this order: the reserved code 001 is refused first, then any type
    ''' already used by a CxcCdx movement. Only after both does Proceso_borrar ask for confirmation.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        ' This check applies even though txtCve_TextChanged already disables the button for 001.
        If txtCve.Text = "001" Then
            MessageBox.Show("No se permite la baja de este registro " & Chr(13) & _
                            txtCve.Text & " " & txtDes.Text & Chr(13) & _
                            "Es clave reservada para interfase con facturación. ", "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Leer_Trans()
        If bolExiste = True Then
            MessageBox.Show("No se permite la baja de este registro " & Chr(13) & _
                            txtCve.Text & " " & txtDes.Text & Chr(13) & _
                            "Ya está asignado a un movimiento. ", "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            Proceso_borrar()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
