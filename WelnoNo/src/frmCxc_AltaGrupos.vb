' Maintains the group records in table OpeGpo. The user types a numeric key, the form looks it up,
' and saving then updates the existing row or inserts a new one; deleting first checks three views
' for references, then removes the group and its OpeStk rows. Control flows from the key box's
' TextChanged into Leer_Grupo, whose bolExisteGpo flag later picks UPDATE or INSERT in
' Proceso_grabar. Each statement is built as text with values passed through PreparaStr, and each
' database method opens the shared connection and closes it in its Finally block. After any save
' or delete attempt, Proceso_cancelar clears the form and returns focus to the key.
Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_AltaGrupos
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Shared by Leer_Grupo, Existe_Grupo and Actualiza_datos; each one sets the connection string,
    ''' opens it and closes it again, so it is never left open between calls.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection()
    Dim dapGpo As New SqlDataAdapter()
    Dim cmdGpo As New SqlCommand()
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet()
    ''' <summary>
    ''' Holds the SQL text of the current statement; Existe_Grupo runs whatever the caller left
    ''' here, so it must be set before that call.
    ''' </summary>
    Dim strGpo As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand()
    ''' <summary>
    ''' Set by Leer_Grupo when the key already has a row; Proceso_grabar uses it to choose UPDATE
    ''' over INSERT, and Existe_Grupo reuses it to report that a view references the group.
    ''' </summary>
    Dim bolExisteGpo As Boolean
    ''' <summary>
    ''' Respuesta has no declared type; Exhibe_mensaje stores the delete confirmation in it for
    ''' Proceso_borrar.
    ''' </summary>
    Dim intMensaje As Integer, Respuesta
    Dim bolError As Boolean
    ''' <summary>
    ''' Input for Valida_campoComilla, which reports through bolError instead of taking a parameter
    ''' and returning a value.
    ''' </summary>
    Dim strTemporal As String
    Dim MsgErr(10) As String
    Dim intI As Integer
    Dim intJ As Integer
    ''' <summary>
    ''' Empty and zero here, so the INSERT in Proceso_grabar writes NULL and '0' for the third and
    ''' fourth values.
    ''' </summary>
    Dim strClaveIns As String = ""
    Dim decCan As Decimal = 0
    Dim strCtoVta As String

    Dim claRegSeg As New claseRegistraSeguridad

    Private Sub frmPru_AltaGrupo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared so a lookup dialog opened later from this form starts with no key chosen.
        modClaveGpo = ""
        strGpo = ""

        ' Loads the message table before any validation can index into MsgErr.
        Msg_Error()
        Inicializar_camposTxt()
        ' Only the key box is usable until a complete key has been entered.
        ActivarInactivar_campos(False)
        Dim objResize As New claseResizeForm
        objResize.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()

        '**************************************************************************************
        'Genera logotipo del Sistema Sierra
        '**************************************************************************************
        Dim objSistLogo As New claseLogoSierra
        objSistLogo.clase_ExhibeLogo()
        Try
            ' The image and icon assignments are each wrapped separately, so a failure in one does
            ' not stop the other or the form from loading.
            Me.PicLogo.Image = objSistLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = objSistLogo.clase_icon
        Catch ex As Exception
        End Try
        '**************************************************************************************
        txtCve.Focus()
    End Sub

    Private Sub frmPru_AltaGrupo_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        txtCve.Focus()
    End Sub

    Private Sub txtCve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        ' Fires on every keystroke, but only a key whose length reaches MaxLength loads the group
        ' and locks the key box, so the key cannot change while its description is being edited.
        If Len(txtCve.Text) = txtCve.MaxLength Then
            ActivarInactivar_campos(True)
            Leer_Grupo()
            txtCve.Enabled = False
            txtDesc.Focus()
        End If
    End Sub
    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        ' Pads the key with leading zeros to three characters, e.g. "7" becomes "007"; the
        ' resulting change of Text raises TextChanged, which loads the group once the length
        ' matches MaxLength.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCve.Text) <> 0 Then
                txtCve.Text = StrDup(3 - Len(txtCve.Text), "0") & txtCve.Text
            Else
                txtCve.Focus()
            End If
        End If
    End Sub
    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) _
        Or e.KeyChar = Convert.ToChar(Keys.Tab) _
        Or e.KeyChar = Convert.ToChar(Keys.Escape) Then

            ' Enter, Tab and Escape are swallowed so they insert nothing; KeyDown still sees Enter
            ' and does the padding.
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) _
        Or Char.IsControl(e.KeyChar) Then
        Else
            ' Any character other than a digit or a control key is blocked, so the key holds only
            ' digits.
            e.Handled = True
        End If

    End Sub
    Private Sub txtDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp
        ' Up arrow or Escape in the description abandons the edit and returns to the key.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Proceso_cancelar()
        End If
    End Sub

    Private Sub mnuConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        'Toma clave de grupo
        Dim objConGpo As New frmCxc_ConsultaGrupos
        objConGpo.ShowDialog()

        ' After the modal lookup closes, an empty modClaveGpo means nothing was chosen; otherwise
        ' setting txtCve.Text goes through TextChanged and loads that group.
        If modClaveGpo = "" Then
            txtCve.Focus()
        Else
            txtCve.Text = modClaveGpo
            txtDesc.Focus()
        End If
    End Sub
    ''' <summary>
    ''' ErrorProv is cleared here so an earlier validation message does not carry over to the next
    ''' key.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        chkCtoVta.Checked = False
        txtCve.Text = ""
        txtDesc.Text = ""
        ErrorProv.SetError(txtDesc, "")
    End Sub

    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txtDesc.Enabled = bolValor
        chkCtoVta.Enabled = bolValor
        ' Save, New and Delete follow the same switch as the edit fields, so they stay off until a
        ' key is complete.
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
    End Sub

    Private Sub Leer_Grupo()
        Try
            ' Reset first so a key with no row, or a failed query, is treated as new and later
            ' inserted.
            bolExisteGpo = False

            'Abrir La base de datos
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            '*****************************************************************************
            'Genera datos para sentencia SQL
            '*****************************************************************************
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtCve.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDOpe)

            'Carga datos de búsqueda de Grupos
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpe)
            darGpo = cmdGpo.ExecuteReader()

            '*****************************************************************************
            'Si encuentra datos en el Grupo entonces regresa descripción de Grupos
            '*****************************************************************************
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        ' Column 1 is read as the description and column 4 as the flag; GetString
                        ' throws on NULL or on a non-string value, which the inner Catch blocks
                        ' turn into an empty description and "0".
                        txtDesc.Text = darGpo.GetString(1).Trim()
                    Catch ex As Exception
                        txtDesc.Text = ""
                    End Try
                    Try
                        strCtoVta = darGpo.GetString(4).Trim
                    Catch ex As Exception
                        strCtoVta = "0"
                    End Try
                    ' Only the exact text "1" checks the box; any other stored value, including
                    ' NULL, leaves it unchecked.
                    If strCtoVta = "1" Then
                        chkCtoVta.Checked = True
                    Else
                        chkCtoVta.Checked = False
                    End If
                    bolExisteGpo = True
                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' The reader is closed before the connection and only if ExecuteReader got far enough
            ' to create it.
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub
    'Inicia válidación de llave primaria - clave
    Private Sub Proceso_grabar()
        ' Validation failure leaves the entered values in place and focus on the description,
        ' without touching the database.
        If ValidaDesc() = False Then
            txtDesc.Focus()
            Exit Sub
        End If
        If chkCtoVta.Checked = True Then
            ' The check box is stored as the text "1" or "0", the same values Leer_Grupo reads
            ' back.
            strCtoVta = "1"
        Else
            strCtoVta = "0"
        End If
        Try
            '*****************************************************************************
            'Si existe dato entonces modificarlo
            '*****************************************************************************
            If bolExisteGpo = True Then
                strGpo = "UPDATE OpeGpo SET OpeGpo_Desc = " & PreparaStr(txtDesc.Text) & " ,OpeGpo_Scv = " & PreparaStr(strCtoVta) & " WHERE OpeGpo_Clave = " & PreparaStr(txtCve.Text)
                dapGpo.UpdateCommand = New SqlCommand(strGpo, cnnBDOpe)
                strDatos = strGpo
                ' Actualiza_datos runs strDatos, not the adapter command. Its errors reach the
                ' Catch below, so the log entry and Beep run only when the statement succeeds.
                Actualiza_datos()
                '***********************************************************************************
                '   REGISTRO DE SEGURIDAD - CLAVE DE ORIGEN EN EL MENU DE OPCIONES
                '***********************************************************************************
                strTipo = "M"

                strActividad = "Modificación: Grupo, " & txtCve.Text & ", " & txtDesc.Text.Trim & ", Cv:" & strCtoVta
                Registra_seguridad()
                '***********************************************************************************
                Beep()
                ' Leaves the Try so the INSERT path below is skipped; Finally and the form reset
                ' still run.
                Exit Try
            End If

            '*****************************************************************************
            'No existe dato entonces almacenarlo
            '*****************************************************************************
            bolExisteGpo = True
            ' Values are positional with no column list, so they must follow the column order of
            ' OpeGpo; e.g. key "007", description "Frutas", then NULL, '0' and the flag.
            strGpo = "INSERT INTO OpeGpo VALUES (" & PreparaStr(txtCve.Text) & "," & PreparaStr(txtDesc.Text) & "," & PreparaStr(strClaveIns) & "," & PreparaStr(decCan) & "," & PreparaStr(strCtoVta) & ")"
            dapGpo.InsertCommand = New SqlCommand(strGpo, cnnBDOpe)
            strDatos = strGpo
            Actualiza_datos()
            '***********************************************************************************
            '   REGISTRO DE SEGURIDAD - CLAVE DE ORIGEN EN EL MENU DE OPCIONES
            '***********************************************************************************
            strTipo = "A"

            strActividad = "Alta: Grupo, " & txtCve.Text & ", " & txtDesc.Text.Trim & ", Cv:" & strCtoVta
            Registra_seguridad()
            '***********************************************************************************
            Beep()
        Catch exc As Exception
            ' Execution errors from Actualiza_datos arrive here, so neither the activity log nor
            ' the Beep runs for a failed statement.
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
        End Try

        ' Runs after success and after failure alike, so the form is always cleared and returned
        ' to key entry.
        Proceso_cancelar()
        Exit Sub
    End Sub

    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub

    Private Sub Proceso_borrar()

        intMensaje = 1
        Exhibe_mensaje()
        ' DialogResult.Yes and MsgBoxResult.Yes share the same underlying value, so the answer
        ' from MessageBox.Show compares equal here.
        If Respuesta = MsgBoxResult.Yes Then
            Try
                '*****************************************************************************
                'Borra el grupo y su detalle de la tabla OpeStk
                '*****************************************************************************
                strGpo = "DELETE OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(txtCve.Text)
                dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDOpe)
                strDatos = strGpo
                ' The group row is removed first and the OpeStk rows with the same key second,
                ' each on its own open and close of the connection.
                Actualiza_datos()
                strGpo = "DELETE OpeStk WHERE OpeStk_Gpo = " & PreparaStr(txtCve.Text)
                dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDOpe)
                strDatos = strGpo
                Actualiza_datos()
                '***********************************************************************************
                '   REGISTRO DE SEGURIDAD - CLAVE DE ORIGEN EN EL MENU DE OPCIONES
                '***********************************************************************************
                strTipo = "B"
                strActividad = "Baja: Grupo, " & txtCve.Text & ", " & txtDesc.Text.Trim
                Registra_seguridad()
                '***********************************************************************************
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString)
            Finally
                dapGpo.Dispose()
            End Try
        End If
        Proceso_cancelar()
    End Sub
    Private Sub Existe_Grupo()
        Try
            ' Reset so only a query that returns at least one row marks the group as referenced.
            bolExisteGpo = False
            'Abrir La base de datos
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            '*****************************************************************************
            'Genera datos para sentencia SQL
            '*****************************************************************************
            'Carga datos de búsqueda de Grupos
            cmdGpo = New SqlCommand(strGpo, cnnBDOpe)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpe)
            darGpo = cmdGpo.ExecuteReader()

            '*****************************************************************************
            'Si encuentra datos entonces el grupo está en uso
            '*****************************************************************************
            If darGpo.HasRows Then
                bolExisteGpo = True
            End If
        Catch exc As Exception
            ' A failed check counts as a reference, so the caller refuses the delete instead of
            ' proceeding on an unknown result.
            bolExisteGpo = True
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If darGpo IsNot Nothing Then darGpo.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            ' Rethrown so the caller's Catch decides what to show and skips the logging that
            ' follows the call.
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Of these messages, this form reads only entries 0 and 1, both from ValidaDesc.
    ''' </summary>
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

    Private Function ValidaDesc() As Boolean
        ' Rejects an empty description or one starting with a space; e.g. " Abc" fails with
        ' MsgErr(0).
        If txtDesc.Text = "" Or Len(txtDesc.Text) = 0 Or Mid(txtDesc.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtDesc, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtDesc, "")
            strTemporal = txtDesc.Text
            ' A description containing any apostrophe, such as "O'Neil", is refused with MsgErr(1)
            ' even though PreparaStr would escape it.
            Valida_campoComilla()
            If bolError = True Then
                Beep()
                ErrorProv.SetError(txtDesc, MsgErr(1))
                Return False
            Else
                ErrorProv.SetError(txtDesc, "")
            End If
        End If
        Return True
    End Function

    Private Sub Valida_campoComilla()
        bolError = False
        ' Mid is 1-based, so the loop covers every character; an empty string skips the loop and
        ' leaves bolError False.
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank or whitespace-only input becomes the unquoted NULL literal; otherwise quotes are
        ' doubled, then trimmed and wrapped, e.g. " ab'c " becomes 'ab''c'.
        If strValor.Trim() = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim() & "'"
        End If
    End Function

    Private Sub Exhibe_mensaje()
        ' Case 1 asks for delete confirmation and stores the answer in Respuesta; case 2 only
        ' informs and leaves Respuesta unchanged.
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    Private Sub ConsultaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
        Try
            'Toma clave de grupo
            Dim objConGpo As New frmCxc_ConsultaGrupos
            objConGpo.ShowDialog()

            ' Same handling as the menu lookup: an empty result returns to the key, otherwise
            ' TextChanged loads the chosen group.
            If modClaveGpo = "" Then
                txtCve.Focus()
                Exit Sub
            End If
            txtCve.Text = modClaveGpo
            txtDesc.Focus()
            Exit Sub
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            ' The empty Catch blocks in these button handlers keep an unexpected error from
            ' leaving the click handler.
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

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        ' Key "000" skips the three reference checks and goes straight to confirmation and delete.
        If txtCve.Text = "000" Then
            Try
                Proceso_borrar()
            Catch ex As Exception

            End Try
            txtCve.Enabled = True
            Proceso_cancelar()
            txtCve.Focus()
        Else

            '***********************************************************************************
            'Bloque de sql que valida existencia en el maestro de insumos
            '***********************************************************************************
            strGpo = "SELECT * FROM vwIns WHERE aGpo = " & PreparaStr(txtCve.Text)
            Existe_Grupo()
            If bolExisteGpo = True Then
                MessageBox.Show("No se permite la baja de este grupo" & Chr(13) & txtCve.Text & "  " & txtDesc.Text.Trim & Chr(13) & "Ya que está asignado a un insumo. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else

                '***********************************************************************************
                'Bloque de sql que valida existencia en el maestro de básicos
                '***********************************************************************************
                strGpo = "SELECT * FROM vwBas WHERE aGpo = " & PreparaStr(txtCve.Text)
                Existe_Grupo()
                If bolExisteGpo = True Then
                    MessageBox.Show("No se permite la baja de este grupo" & Chr(13) & txtCve.Text & "  " & txtDesc.Text.Trim & Chr(13) & "Ya que está asignado a un básico. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else

                    '***********************************************************************************
                    'Bloque de sql que valida existencia en el maestro de recetas
                    '***********************************************************************************
                    strGpo = "SELECT * FROM vwRec WHERE aGpo = " & PreparaStr(txtCve.Text)
                    Existe_Grupo()
                    If bolExisteGpo = True Then
                        MessageBox.Show("No se permite la baja de este grupo" & Chr(13) & txtCve.Text & "  " & txtDesc.Text.Trim & Chr(13) & "Ya que está asignado a una receta. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else

                        Try
                            Proceso_borrar()
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
            ' The form is reset whether the delete ran, was refused or was declined.
            txtCve.Enabled = True
            Proceso_cancelar()
            txtCve.Focus()
        End If

    End Sub
End Class
End Namespace
