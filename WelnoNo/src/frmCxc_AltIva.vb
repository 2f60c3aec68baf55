' A Windows Forms screen that adds, changes and deletes rows of the OpeIva table, each keyed by a
' numeric code and holding a rate and the index chosen in cmbDiot. Typing the key up to the text
' box's MaxLength, or picking one from the lookup dialog, runs Leer_Iva, which loads any existing
' row and sets bolExisteIva; Proceso_grabar then picks UPDATE or INSERT from that flag. Each write
' builds its SQL into strDatos and runs it through Actualiza_datos, which reports failure in
' bolError before the change is passed to Registra_seguridad. Deleting first checks vwIns, and
' Proceso_cancelar returns the form to key entry after every operation.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_AltIva

    Dim claExhibeLogo As New claseExhibeLogo

    ''' <summary>
    ''' Shared by Leer_Iva, Existe_IvaEnIns and Actualiza_datos; each assigns ConnectionString from
    ''' modstrcnnBDOpe and opens it, then closes and disposes it in its Finally block.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    Dim dapIva As New SqlDataAdapter

    Dim cmdIva As New SqlCommand
    Dim darIva As SqlDataReader
    Dim dasIva As New DataSet

    Dim strIva As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand

    ''' <summary>
    ''' Its meaning depends on the last method that set it: after Leer_Iva, True means the key
    ''' already has an OpeIva row, so saving updates; after Existe_IvaEnIns, True means vwIns
    ''' references the key or the query failed.
    ''' </summary>
    Dim bolExisteIva As Boolean

    ''' <summary>
    ''' intMensaje picks the dialog Exhibe_mensaje shows; Respuesta receives the Yes/No answer for
    ''' dialog 1.
    ''' </summary>
    Dim intMensaje As Integer
    Dim Respuesta As Object


    ''' <summary>
    ''' Shared by Actualiza_datos and Valida_campoComilla; each resets it to False before its own
    ''' check.
    ''' </summary>
    Dim bolError As Boolean
    Dim strTemporal As String
    Dim strDiot As String

    ''' <summary>
    ''' Eleven slots, of which Msg_Error fills 0 to 7; ValidaDesc uses slots 0 and 1.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim intI As Integer
    Dim intJ As Integer


    Dim decIva As Decimal

    Dim claRegSeg As New claseRegistraSeguridad

    ''' <summary>
    ''' Order matters: Carga_CmbIva must fill cmbDiot before Inicializar_camposTxt sets
    ''' SelectedIndex to 0, which would throw on an empty list. modClaveIva is cleared so the lookup
    ''' menu does not reuse a stale key, and the edit fields stay disabled until a key is entered.
    ''' </summary>
    Private Sub frmCxc_AltIva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'limpia las variables
        modClaveIva = ""

        strIva = ""
        Msg_Error()
        Carga_CmbIva()
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        'REDIMENCIONAR_FORMA_(X/Y)
        Dim objResize = New claseResizeForm()
        objResize.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()
        'MANDA_A_LLAMAR_AL_LOGO
        Dim logo = New claseLogoSierra
        logo.clase_ExhibeLogo()
        'COLOCA_EL_LOGO
        Try
            ' A logo or icon that cannot be loaded is ignored, leaving the form's defaults.
            Me.PicLogo.Image = logo.clase_picLogo1c
        Catch ex1 As Exception
        End Try

        'COLOCA_EL_ICON
        Try
            Me.Icon = logo.clase_icon
        Catch ex1 As Exception
        End Try
        txtCve.Focus()
    End Sub

    Private Sub frmCxc_AltIva_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' The key counts as complete when its length reaches MaxLength; at that point the row is
    ''' loaded and the key box is locked until the record is saved, cleared or abandoned.
    ''' </summary>
    Private Sub txtCve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        If Len(txtCve.Text) = txtCve.MaxLength Then
            Proceso_claveIva()
            txtCve.Enabled = False
            txtIva.Focus()
        End If
    End Sub

    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCve.Text) = 0 Then
                txtCve.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter, Tab and Escape characters are swallowed, and only digits and control characters such
    ''' as Backspace reach the key box.
    ''' </summary>
    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else

            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
            Else
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Up or Escape abandons the current record; KeyUp still sees Escape even though KeyPress
    ''' swallows its character.
    ''' </summary>
    Private Sub txtIva_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIva.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_camposTxt()
            ActivarInactivar_campos(False)
            txtCve.Enabled = True
            txtCve.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Enter or Down validates the rate: "12.5" becomes "12.5000" and moves focus on, 150 is
    ''' flagged as invalid, and text CDec cannot parse, such as "1.2.3", makes the box read
    ''' "0.0000".
    ''' </summary>
    Private Sub txtIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIva.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try

                decIva = CDec(txtIva.Text)
                If decIva > 99.9999 Then Beep() : ErrorProv.SetError(txtIva, "Valor inválido") : txtIva.Focus() : Exit Sub
                txtIva.Text = Format(CDec(txtIva.Text), "#0.0000")
                ErrorProv.SetError(txtIva, "")
                cmbDiot.Focus()


            Catch ex As Exception
                decIva = 0
                txtIva.Text = Format(decIva, "#0.0000")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Period and minus may be typed anywhere, so malformed numbers are left for the KeyDown parse
    ''' to catch.
    ''' </summary>
    Private Sub txtIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIva.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lookup dialog reports its choice through modClaveIva; a non-empty key is loaded exactly
    ''' as if it had been typed.
    ''' </summary>
    Private Sub mnuConIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConIva.Click
        Dim fCatalogo As New frmCxc_ConsultarIvas

        fCatalogo.ShowDialog()

        If modClaveIva = "" Then
            txtCve.Focus()
        Else
            txtCve.Text = modClaveIva
            Proceso_claveIva()
            txtIva.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Requires cmbDiot to already hold items, since it selects index 0.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        txtCve.Text = ""
        txtIva.Text = ""
        cmbDiot.SelectedIndex = 0
        strDiot = "0"
        ErrorProv.SetError(txtIva, "")
    End Sub

    ''' <summary>
    ''' The rate, the combo and the Save, New and Delete buttons are enabled together, so those
    ''' buttons only act once a key has been loaded.
    ''' </summary>
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txtIva.Enabled = bolValor
        cmbDiot.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
    End Sub

    Private Sub Proceso_claveIva()
        ActivarInactivar_campos(True)
        Leer_Iva()
        txtIva.Focus()
    End Sub

    ''' <summary>
    ''' Reads the first row for the key by column position: column 1 as the rate and column 2 as the
    ''' combo index. With no row, the boxes stay blank and bolExisteIva stays False, so a save
    ''' inserts.
    ''' </summary>
    Private Sub Leer_Iva()

        Try
            bolExisteIva = False

            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strIva = "SELECT * FROM OpeIva WHERE OpeIva_Clave = " & PreparaStr(txtCve.Text)

            cmdIva = New SqlCommand(strIva, cnnBDOpe)
            dapIva.SelectCommand = New SqlCommand(strIva, cnnBDOpe)
            darIva = cmdIva.ExecuteReader

            If darIva.HasRows Then
                If darIva.Read Then

                    Try
                        ' A NULL or non-decimal rate leaves the rate box as it was.
                        decIva = darIva.GetDecimal(1)
                        txtIva.Text = Format(decIva, "#0.0000")

                    Catch ex As Exception
                    End Try

                    ' A NULL or non-string column 2 falls back to index "0".
                    Try
                        strDiot = darIva.GetString(2)
                    Catch ex As Exception
                        strDiot = "0"
                    End Try
                    ' The stored value must be 0 to 3, the four combo entries; anything else
                    ' throws into the outer Catch, which shows the message and leaves bolExisteIva
                    ' False.
                    cmbDiot.SelectedIndex = CInt(strDiot)
                    bolExisteIva = True

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIva.Dispose()
            dapIva.Dispose()
            If darIva IsNot Nothing Then darIva.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in order: ValidaDesc (not empty, no leading space, no quote), then the parse,
    ''' where failure gives 0, then the 99.9999 limit. The form is reset afterwards even if the
    ''' write fails, because only the logging is skipped by Exit Try.
    ''' </summary>
    Private Sub Proceso_grabar()

        If ValidaDesc() = False Then txtIva.Focus() : Exit Sub
        Try
            decIva = CDec(txtIva.Text)
        Catch ex As Exception
            decIva = 0
        End Try
        If decIva > 99.9999 Then Beep() : ErrorProv.SetError(txtIva, "Valor inválido") : txtIva.Focus() : Exit Sub
        ' The combo position is what gets stored, so choosing "Exento" (index 3) writes "3".
        strDiot = cmbDiot.SelectedIndex.ToString

        Try
            If bolExisteIva Then
                ' Actualizar

                strIva = "UPDATE OpeIva SET OpeIva_Por = " & PreparaStr(CStr(decIva)) & " ,OpeIva_Diot = " & PreparaStr(strDiot) & " WHERE OpeIva_Clave = " & PreparaStr(txtCve.Text)
                dapIva.UpdateCommand = New SqlCommand(strIva, cnnBDOpe)
                strDatos = strIva
                Actualiza_datos()
                If bolError Then Exit Try
                ' strTipo and strActividad are set just before Registra_seguridad; the three
                ' writes use "M", "A" and "B" for update, insert and delete.
                strTipo = "M"
                strActividad = "Modificación: Tabla de iva, " & txtCve.Text & ", " & txtIva.Text.Trim
                Registra_seguridad()
                Beep()

            Else
                ' The flag is set before the INSERT runs.
                bolExisteIva = True
                ' VALUES lists no columns, so the order key, rate, combo index must match the
                ' table's column order, the same order Leer_Iva reads by position.
                strIva = "INSERT INTO OpeIva VALUES (" & PreparaStr(txtCve.Text) & "," & PreparaStr(CStr(decIva)) & "," & PreparaStr(cmbDiot.SelectedIndex.ToString) & ")"
                dapIva.InsertCommand = New SqlCommand(strIva, cnnBDOpe)
                strDatos = strIva
                Actualiza_datos()
                If bolError Then Exit Try
                strTipo = "A"
                strActividad = "Alta: Tabla de iva, " & txtCve.Text & ", " & txtIva.Text.Trim
                Registra_seguridad()
                Beep()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapIva.Dispose()
        End Try

        Proceso_cancelar()
    End Sub

    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Nothing is deleted unless the user answers Yes; either way the form returns to key entry.
    ''' </summary>
    Private Sub Proceso_borrar()
        intMensaje = 1
        Exhibe_mensaje()

        If Respuesta = MsgBoxResult.Yes Then

            Try

                strIva = "DELETE OpeIva WHERE OpeIva_Clave = " & PreparaStr(txtCve.Text)

                dapIva.DeleteCommand = New SqlCommand(strIva, cnnBDOpe)
                strDatos = strIva
                Actualiza_datos()
                If bolError Then Exit Try
                strTipo = "B"
                strActividad = "Baja: Tabla de iva, " & txtCve.Text & ", " & txtIva.Text.Trim
                Registra_seguridad()
                Beep()

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            Finally
                dapIva.Dispose()
            End Try

        End If
        Proceso_cancelar()
    End Sub


    ''' <summary>
    ''' Checks whether the key appears in the aIva column of vwIns. Any error also sets the flag to
    ''' True, so a failed check blocks the deletion.
    ''' </summary>
    Private Sub Existe_IvaEnIns()

        Try
            bolExisteIva = False

            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strIva = "SELECT * FROM vwIns WHERE aIva = " & PreparaStr(txtCve.Text)

            cmdIva = New SqlCommand(strIva, cnnBDOpe)
            dapIva.SelectCommand = New SqlCommand(strIva, cnnBDOpe)
            darIva = cmdIva.ExecuteReader


            If darIva.HasRows Then
                bolExisteIva = True
            End If

        Catch ex As Exception
            bolExisteIva = True
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIva.Dispose()
            dapIva.Dispose()
            If darIva IsNot Nothing Then darIva.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Callers must put the SQL in strDatos first; on failure, bolError is True and the error has
    ''' already been shown.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolError = False
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            bolError = True
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub

    Private Sub Msg_Error()

        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub


    ''' <summary>
    ''' Rejects an empty rate or one starting with a space (" 16" fails with MsgErr(0)), and rejects
    ''' any single quote, which could still come from pasted text.
    ''' </summary>
    Private Function ValidaDesc() As Boolean

        If Me.txtIva.Text = "" Or Len(Me.txtIva.Text) = 0 Or Mid(txtIva.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(Me.txtIva, MsgErr(0))
            Return False

        Else
            ErrorProv.SetError(Me.txtIva, "")

            strTemporal = Me.txtIva.Text
            Valida_campoComilla()
            If bolError = True Then Beep() : ErrorProv.SetError(Me.txtIva, MsgErr(1)) : Return False
            ErrorProv.SetError(Me.txtIva, "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Mid is 1-based, so the scan covers positions 1 to Len and stops at the first quote.
    ''' </summary>
    Private Sub Valida_campoComilla()
        bolError = False
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then bolError = True : Exit For
        Next
    End Sub

    ''' <summary>
    ''' Blank input becomes the unquoted word NULL; otherwise quotes are doubled, the value is
    ''' trimmed and wrapped in quotes, so " 05 " becomes '05'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function


    ''' <summary>
    ''' Only case 1 stores an answer; case 2 just informs, and other values show nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Case Else

        End Select

    End Sub


    ''' <summary>
    ''' The item order defines the stored values: 0 and 1 are the mIva0 and mIva1 rates, 2 is zero
    ''' percent and 3 is "Exento". Reordering the items changes the meaning of existing rows. If
    ''' mIva0 were 16, "##" would give "Actos 16%".
    ''' </summary>
    Private Sub Carga_CmbIva()

        Dim sIva0, sIva1 As String
        sIva0 = Format$(mIva0, "##")
        sIva1 = Format$(mIva1, "##")

        cmbDiot.Items.Clear()
        cmbDiot.Items.Add("Actos " + sIva0 + "%")
        cmbDiot.Items.Add("Actos " + sIva1 + "%")
        cmbDiot.Items.Add("Actos " + Format$(0, "  0") + "%")
        cmbDiot.Items.Add("Exento")

    End Sub

    ''' <summary>
    ''' Exceptions from saving are discarded here; Proceso_grabar already shows its own errors.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Proceso_grabar()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletion is attempted only when Existe_IvaEnIns finds no row in vwIns; in every case the key
    ''' box is re-enabled and the form is reset.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Existe_IvaEnIns()
        ' bolExisteIva was just set by Existe_IvaEnIns, so True means a row in vwIns uses this
        ' key or the check could not be made.
        If bolExisteIva Then
            MessageBox.Show("No se permite la baja de esta tabla de iva" & Chr(13) & txtCve.Text & "  " & txtIva.Text.Trim & Chr(13) & "Ya que está asignada a un insumo. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Try
                Proceso_borrar()
            Catch ex As Exception
            End Try
        End If


        txtCve.Enabled = True
        Proceso_cancelar()
        txtCve.Focus()

    End Sub

End Class
End Namespace
