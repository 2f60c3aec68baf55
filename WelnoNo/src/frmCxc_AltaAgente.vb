' A Windows Forms screen for adding, changing and deleting agent rows in OpeAge, each keyed by a
' code padded to four digits and tied to a group code from OpeGpo padded to three. Entering a
' full-length code runs Leer_Agente, which fills the fields and sets the class-level bolExisteAge
' flag; Proceso_grabar later reads that flag to choose UPDATE or INSERT. Every SQL statement is
' built as text through PreparaStr and run by Actualiza_datos, which opens and closes cnnBDOpe on
' each call. When a write succeeds, strTipo and strActividad are set and Registra_seguridad is
' called. Lookup dialogs return codes through the module-level modClaveAge and modClaveGpo.
Imports System.Windows.Forms
Imports System.Data.SqlClient

Namespace WelnoNo
Public Class frmCxc_AltaAgente
    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Shared by Leer_Agente, Existe_Agente and Actualiza_datos. Each of them resets
    ''' ConnectionString, opens the connection and closes and disposes it in its Finally block, so
    ''' none of them may run while another still holds it open.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    ''' <summary>
    ''' Kept apart from cnnBDOpe because Leer_Grupo can run while Leer_Agente still has a reader
    ''' open on cnnBDOpe (see Leer_Agente).
    ''' </summary>
    Dim cnnBDOpeGpo As New SqlConnection
    ''' <summary>
    ''' Opened once by mnuAsgNumAge_Click and reused for every probe in its loop; Existe_Age2 relies
    ''' on it already being open.
    ''' </summary>
    Dim cnnBDOpeAge2 As New SqlConnection
    Dim dapAge As New SqlDataAdapter
    Dim cmdAge As New SqlCommand
    Dim darAge As SqlDataReader
    Dim dasAge As New DataSet
    Dim strAge As String
    Dim dapAge2 As New SqlDataAdapter
    Dim cmdAge2 As New SqlCommand
    Dim darAge2 As SqlDataReader
    Dim dasAge2 As New DataSet
    Dim strAge2 As String
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    ''' <summary>
    ''' Has a different meaning depending on who set it last: agent row found (Leer_Agente), vwDoc
    ''' rows found (Existe_Agente) or candidate code taken (Existe_Age2). Proceso_grabar reads it to
    ''' pick UPDATE or INSERT, so any of these calls made between the lookup and the save changes
    ''' that choice.
    ''' </summary>
    Dim bolExisteAge As Boolean
    Dim bolExisteGpo As Boolean
    Dim intMensaje As Integer
    Dim Respuesta As Object
    ''' <summary>
    ''' Set by Actualiza_datos; the callers check it before recording the activity through
    ''' Registra_seguridad.
    ''' </summary>
    Dim bolError As Boolean
    Dim strTemporal As String
    Dim strClave As String
    ''' <summary>
    ''' Holds 11 slots (0 to 10); Msg_Error fills 0 through 7, and in this form only slot 0 is read,
    ''' by ValidaDesc.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim intI As Integer
    Dim intJ As Integer
    Dim claRegSeg As New claseRegistraSeguridad

    Private Sub frmCxc_AltaAgente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared so that a code left over from an earlier dialog is not taken as a new selection.
        modClaveAge = ""
        strAge = ""
        Msg_Error()
        Inicializar_camposTxt()
        ' Only the code box stays usable until a code has been entered.
        ActivarInactivar_campos(False)

        'Tamaño de forma
        Dim claResizeForm As New claseResizeForm
        'El tamaño de forma está predefinido-Nombre del Formulario, largo, alto
        claResizeForm.ResizeForm(Me, mWidht, mHeight)

        'Centra la forma en el escritorio
        Me.CenterToScreen()

        'Exhibe logo de empresa y coloca icono de Sistema en la forma
        Dim claLogo As New claseLogoSierra
        'Recupera la imagen del logo de la CLASE clase_picLogo1c
        claLogo.clase_ExhibeLogo()
        'PictureBox
        Try
            'Toma la imagen del logo desde la CLASE clase_picLogo1c
            PicLogo.Image = claLogo.clase_picLogo1c
        Catch exc As Exception

        End Try

        Try
            'Toma icono de la CLASE clase_icon
            Me.Icon = claLogo.clase_icon
        Catch exc As Exception

        End Try
        txtCve.Focus()
    End Sub

    Private Sub frmCxc_AltaAgente_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'Cuando se cierra la forma. Cancela el proceso
        Inicializar_camposTxt()
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Fires the lookup as soon as the text reaches MaxLength, whether the code was typed, padded
    ''' by KeyDown, or set from a dialog or by mnuAsgNumAge. The box is then locked so the key
    ''' cannot change during the edit; Proceso_cancelar unlocks it.
    ''' </summary>
    Private Sub txtCve_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        'Se persigue que el código tenga 4 caracteres
        If Len(Me.txtCve.Text) = Me.txtCve.MaxLength Then
            Proceso_claveAge()
            Me.txtCve.Enabled = False
            Me.txtDesc.Focus()
        End If
    End Sub

    Private Sub txtCve_KeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        'Relacionado con FORMAT
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtCve.Text) Then
                ' Left-pads with zeros, e.g. "7" becomes "0007". The assignment raises
                ' TextChanged, which starts the lookup once the length matches MaxLength. When the
                ' text already has four characters, StrDup(0) adds nothing.
                Me.txtCve.Text = StrDup(4 - Len(Me.txtCve.Text), "0") & Me.txtCve.Text
            Else
                Me.txtCve.Focus()
            End If
        End If
    End Sub

    Private Sub txtCve_KeyPress(ByVal sender As System.Object, _
           ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress

        ' Return, Tab and Escape are swallowed so they add no character; the KeyDown and KeyUp
        ' handlers act on those keys instead.
        If e.KeyChar = ChrW(Keys.Return) Or _
            e.KeyChar = ChrW(Keys.Tab) Or _
            e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            'Sólo se permiten números
            If Char.IsNumber(e.KeyChar) = True Or _
                  Char.IsControl(e.KeyChar) = True Then
                'Acepta el valor ó bién los valores de control
            Else
                'No acepta ningùn otro valor
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDesc_KeyUp(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp
        ' Up or Escape in the description abandons the whole record: fields are cleared with no
        ' save and focus returns to the code.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Proceso_cancelar()
        End If
    End Sub
    Private Sub txtDesc_KeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Me.txtGpo.Focus()
        End If
    End Sub

    Private Sub txtGpo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
        ' A full group code runs Leer_Grupo, which puts the group's name in lblGpo.
        If Len(Me.txtGpo.Text) = Me.txtGpo.MaxLength Then
            Leer_Grupo()
            Me.txtDesc.Focus()
        End If
    End Sub

    Private Sub txtGpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(Me.txtGpo.Text) Then
                ' Same padding to three digits, e.g. "5" becomes "005", which then triggers
                ' txtGpo_TextChanged.
                Me.txtGpo.Text = StrDup(3 - Len(Me.txtGpo.Text), "0") & Me.txtGpo.Text
            Else
                Me.txtDesc.Focus()
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyPress(ByVal sender As System.Object, _
              ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGpo.KeyPress

        ' Keys.Enter and Keys.Return share the value 13, so this is the same test as in
        ' txtCve_KeyPress.
        If e.KeyChar = ChrW(Keys.Enter) Or _
            e.KeyChar = ChrW(Keys.Tab) Or _
            e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            'Sólo se permiten números
            If Char.IsNumber(e.KeyChar) = True Or _
                  Char.IsControl(e.KeyChar) = True Then
                'Acepta el valor ó bién los valores de control
            Else
                'No acepta ningùn otro valor
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtGpo_KeyUp(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGpo.KeyUp
        ' Unlike in the description box, Up or Escape here only moves focus and keeps the entered
        ' data.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Me.txtDesc.Focus()
        End If
    End Sub

    Private Sub mnuConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        Dim frm As New frmCxc_ConsultarAgentes
        frm.ShowDialog()
        '*Viene de frmCxc_ConsultarAgentes.vb
        If modClaveAge = "" Then
            Me.txtCve.Focus()
        Else
            ' Setting the text raises txtCve_TextChanged, which loads the chosen agent when the
            ' code is full length.
            Me.txtCve.Text = modClaveAge
        End If
    End Sub

    Private Sub mnuGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGpo.Click
        Dim frm As New frmCxc_ConsultaGrupos
        frm.ShowDialog()
        '*Viene de frmCxc_ConsultaGrupos.vb
        If modClaveGpo = "" Then
            Me.txtGpo.Focus()
        Else
            ' Raises txtGpo_TextChanged, which fills lblGpo from OpeGpo.
            Me.txtGpo.Text = modClaveGpo
        End If
    End Sub

    ''' <summary>
    ''' Looks up the group in txtGpo and shows its second column (index 1) as the name in lblGpo.
    ''' bolExisteGpo becomes True only when a row was actually read.
    ''' </summary>
    Private Sub Leer_Grupo()
        Try
            bolExisteGpo = False
            'Abre la BDOpe
            cnnBDOpeGpo.ConnectionString = modstrcnnBDOpe
            cnnBDOpeGpo.Open()
            strGpo = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(Me.txtGpo.Text)
            'Bloque para verificar si ya existe
            cmdGpo = New SqlCommand(strGpo, cnnBDOpeGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDOpeGpo)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows = True Then
                If darGpo.Read = True Then
                    Try
                        ' A NULL or non-string value throws here; the exception is discarded and
                        ' the label keeps its current text.
                        Me.lblGpo.Text = darGpo.GetString(1).Trim
                    Catch ex As Exception

                    End Try
                    bolExisteGpo = True
                End If
            End If
        Catch exc As System.Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' The guard covers a failure before the first ExecuteReader, when no reader has been
            ' assigned yet.
            If darGpo IsNot Nothing Then darGpo.Close()
            'Se hace por seguridad, ya que no puede haber 2 conexiones abiertas
            cnnBDOpeGpo.Close()
            cnnBDOpeGpo.Dispose()
        End Try
    End Sub

    Private Sub Inicializar_camposTxt()
        'Limpia los campos de captura y pone en original los ErrorProvider
        Me.txtCve.Text = ""
        Me.txtDesc.Text = ""
        Me.txtGpo.Text = ""
        ' The group name label is cleared too, since only Leer_Grupo fills it.
        Me.lblGpo.Text = ""
        Me.ErrorProv.SetError(Me.txtDesc, "")
        Me.ErrorProv.SetError(Me.txtGpo, "")
    End Sub
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        'Activa ó Inactiva campos según se requiera
        Me.txtDesc.Enabled = bolValor
        Me.txtGpo.Enabled = bolValor
        ' Save, New and Delete stay disabled until a code has been looked up, so they cannot act
        ' on an empty key.
        Me.GuardarToolStripButton.Enabled = bolValor
        Me.NuevoToolStripButton.Enabled = bolValor
        Me.BorrarToolStripButton.Enabled = bolValor
    End Sub

    Private Sub Proceso_claveAge()
        'Obtiene una clave existente
        ActivarInactivar_campos(True)
        'Verifica si el agente existe.
        Leer_Agente()
        Me.txtDesc.Focus()
    End Sub

    ''' <summary>
    ''' Clears the fields first, so a code with no row leaves them blank for a new entry. When a row
    ''' is found, column 1 fills the description and column 2 fills the group. Setting txtGpo can
    ''' raise txtGpo_TextChanged and run Leer_Grupo while darAge is still open, which is why
    ''' Leer_Grupo uses its own connection.
    ''' </summary>
    Private Sub Leer_Agente()
        Try
            bolExisteAge = False
            Me.txtDesc.Text = ""
            Me.txtGpo.Text = ""
            Me.lblGpo.Text = ""
            'Abre la BDOpe
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strAge = "SELECT * FROM OpeAge WHERE OpeAge_Cve = " & PreparaStr(Me.txtCve.Text)
            'Bloque para verificar si ya existe
            cmdAge = New SqlCommand(strAge, cnnBDOpe)
            dapAge.SelectCommand = New SqlCommand(strAge, cnnBDOpe)
            darAge = cmdAge.ExecuteReader()
            If darAge.HasRows = True Then
                If darAge.Read = True Then
                    Try
                        Me.txtDesc.Text = darAge.GetString(1).Trim
                    Catch ex As Exception

                    End Try
                    Try
                        Me.txtGpo.Text = darAge.GetString(2).Trim
                    Catch ex As Exception

                    End Try
                    ' Only a row actually read marks the agent as existing; Proceso_grabar relies
                    ' on this to choose UPDATE over INSERT.
                    bolExisteAge = True
                End If
            End If
        Catch exc As System.Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdAge.Dispose()
            dapAge.Dispose()
            If darAge IsNot Nothing Then darAge.Close()
            'Se hace por seguridad, ya que no puede haber 2 conexiones abiertas
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Proceso_grabar()
        'Graba un registro nuevo
        If ValidaDesc() <> True Then
            Me.txtDesc.Focus()
        Else
            Try
                If bolExisteAge = True Then
                    ' Example: code "7" padded to "0007", description "Ventas", empty group gives
                    ' UPDATE OpeAge SET OpeAge_Nom = 'Ventas' ,OpeAge_Gpo = NULL WHERE OpeAge_Cve
                    ' = '0007'.
                    strAge = "UPDATE OpeAge SET " & _
                        "OpeAge_Nom = " & PreparaStr(Me.txtDesc.Text) & " ," & _
                        "OpeAge_Gpo = " & PreparaStr(Me.txtGpo.Text) & _
                        " WHERE OpeAge_Cve = " & PreparaStr(Me.txtCve.Text)
                    ' The statement that actually runs is the copy placed in strDatos, which
                    ' Actualiza_datos executes.
                    dapAge.UpdateCommand = New SqlCommand(strAge, cnnBDOpe)
                    'Este bloque va ligado con soloLectura
                    strDatos = strAge
                    ' Actualiza_datos shows its own errors and does not rethrow them. The audit
                    ' entry below is written only when bolError stays False.
                    Actualiza_datos()
                    strTipo = "M"
                    strActividad = "Modificación: Agente, " & Me.txtCve.Text & ", " & Me.txtDesc.Text.Trim
                    If Not bolError Then Registra_seguridad()

                    Beep()
                Else
                    ' The flag is set before the insert runs. Proceso_cancelar below reopens the
                    ' code box, and the next lookup resets the flag.
                    bolExisteAge = True
                    ' The VALUES list is positional, so it depends on OpeAge's column order being
                    ' code, name, group.
                    strAge = "INSERT INTO OpeAge VALUES (" & _
                                 PreparaStr(Me.txtCve.Text) & "," & _
                                 PreparaStr(Me.txtDesc.Text) & "," & _
                                  PreparaStr(Me.txtGpo.Text) & ")"
                    dapAge.InsertCommand = New SqlCommand(strAge, cnnBDOpe)
                    'Este bloque va ligado con soloLectura
                    strDatos = strAge
                    Actualiza_datos()
                    strTipo = "A"
                    strActividad = "Alta: Agente, " & Me.txtCve.Text & ", " & Me.txtDesc.Text.Trim
                    If Not bolError Then Registra_seguridad()

                    Beep()
                End If
            Catch exc As System.Exception
                MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapAge.Dispose()
            End Try
            ' Runs whether the write succeeded or failed, so the form always returns to an empty
            ' code entry.
            Proceso_cancelar()
        End If
    End Sub

    Private Sub Proceso_cancelar()
        'Cuando se ha registrado ó cancelado el proceso
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        Me.txtCve.Enabled = True
        Me.txtCve.Focus()
    End Sub

    Private Sub Proceso_borrar()
        'Borra el registro
        intMensaje = 1
        Exhibe_mensaje()
        ' MessageBox.Show returns DialogResult.Yes, which has the value 6, the same as
        ' MsgBoxResult.Yes, so this comparison through the Object holds.
        If Respuesta = MsgBoxResult.Yes Then
            Try
                strAge = "DELETE OpeAge WHERE OpeAge_Cve = " & PreparaStr(Me.txtCve.Text)
                dapAge.DeleteCommand = New SqlCommand(strAge, cnnBDOpe)
                'Este bloque va ligado con soloLectura
                strDatos = strAge
                Actualiza_datos()
                strTipo = "B"
                strActividad = "Baja: Agente, " & Me.txtCve.Text & ", " & Me.txtDesc.Text.Trim
                If Not bolError Then Registra_seguridad()

                Beep()
            Catch exc As System.Exception
                MessageBox.Show(exc.Message.ToString)
            Finally
                dapAge.Dispose()
            End Try
        End If
        ' Runs even when the user answers No, so declining also clears the form.
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Runs whatever query the caller left in strAge and reports whether any row came back, or
    ''' True when the query fails.
    ''' </summary>
    Private Sub Existe_Agente()
        Try
            bolExisteAge = False
            'Abre la BDOpe
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            'Bloque para verificar si ya existe
            cmdAge = New SqlCommand(strAge, cnnBDOpe)
            dapAge.SelectCommand = New SqlCommand(strAge, cnnBDOpe)
            darAge = cmdAge.ExecuteReader()
            If darAge.HasRows = True Then
                bolExisteAge = True
            End If
        Catch exc As System.Exception
            MessageBox.Show(exc.Message.ToString)
            bolExisteAge = True
        Finally
            cmdAge.Dispose()
            dapAge.Dispose()
            If darAge IsNot Nothing Then darAge.Close()
            'Se hace por seguridad, ya que no puede haber 2 conexiones abiertas
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Actualiza_datos()
        ' Reset on entry so that callers see only the outcome of this one statement.
        bolError = False
        Try
            'Abre la BDOpe
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            'Forza la grabación
            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()
        Catch exc As System.Exception
            bolError = True
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            'Se hace por seguridad, ya que no puede haber 2 conexiones abiertas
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
    ''' Rejects an empty description or one starting with a space: " Ventas" fails, while "Ventas "
    ''' passes and PreparaStr trims it.
    ''' </summary>
    Private Function ValidaDesc() As Boolean
        If Me.txtDesc.Text = "" Or Len(Me.txtDesc.Text) = 0 Or Mid(Me.txtDesc.Text, 1, 1) = " " Then
            Beep()
            Me.ErrorProv.SetError(Me.txtDesc, MsgErr(0))
            Return False
        Else
            Me.ErrorProv.SetError(Me.txtDesc, "")
            strTemporal = Me.txtDesc.Text
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the bare word NULL for blank or whitespace-only input. Otherwise it doubles single
    ''' quotes, trims and wraps the value in quotes, e.g. "O'Hara " becomes 'O''Hara'. Because the
    ''' Replace runs before the Trim, the doubled quotes survive.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            'Reemplazar caracter por nulo
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' intMensaje selects the message; only case 1 stores an answer in Respuesta, for
    ''' Proceso_borrar.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1 'Boton=Yes Response=DialogResult.Yes
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    ''' <summary>
    ''' Finds the lowest free code by probing 0001 through 9999 in order. For example, if 0001 and
    ''' 0002 exist, 0003 is put in txtCve, whose TextChanged lookup finds no row and so sets up a
    ''' new agent.
    ''' </summary>
    Private Sub mnuAsgNumAge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAsgNumAge.Click
        'En la tabla solo se necesita el primer campo para buscar si existe
        'Abre la BDOpe
        cnnBDOpeAge2.ConnectionString = modstrcnnBDOpe
        cnnBDOpeAge2.Open()
        For intI = 1 To 9999
            ' For intI = 42 this gives "00" & "42" = "0042", matching the padding done in
            ' txtCve_KeyDown.
            strClave = StrDup(4 - Len(intI.ToString.Trim), "0") & intI.ToString.Trim
            Existe_Age2()
            If bolExisteAge = False Then 'Clave disponible
                ' The lookup triggered by this assignment runs on cnnBDOpe, so it does not clash
                ' with the still-open cnnBDOpeAge2.
                Me.txtCve.Text = strClave
                Me.txtCve.Focus()
                cnnBDOpeAge2.Close()
                cnnBDOpeAge2.Dispose()
                Exit Sub
            End If
        Next
        MessageBox.Show("No hay espacio disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Me.txtCve.Focus()
        cnnBDOpeAge2.Close()
        cnnBDOpeAge2.Dispose()
    End Sub

    ''' <summary>
    ''' Probes strClave on the connection opened by mnuAsgNumAge_Click. The reader must be closed in
    ''' Finally because the same connection runs the next ExecuteReader on the following pass.
    ''' </summary>
    Private Sub Existe_Age2()
        Try
            bolExisteAge = False
            strAge2 = "SELECT * FROM OpeAge WHERE OpeAge_Cve = " & PreparaStr(strClave)
            'Bloque para verificar si ya existe
            cmdAge2 = New SqlCommand(strAge2, cnnBDOpeAge2)
            dapAge2.SelectCommand = New SqlCommand(strAge2, cnnBDOpeAge2)
            darAge2 = cmdAge2.ExecuteReader()
            If darAge2.HasRows = True Then
                bolExisteAge = True
            End If
        Catch exc As System.Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdAge2.Dispose()
            dapAge2.Dispose()
            darAge2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Exceptions escaping the save are discarded; Proceso_grabar already reports its own errors.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Proceso_grabar()
        Catch exc As Exception

        End Try
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Delete is allowed only when vwDoc has no row for this agent. Existe_Agente also returns True
    ''' on a query error, so a failed check blocks the delete too.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        'Verifica que no existan documentos vigentes o cancelados en vwDoc
        strAge = "SELECT * FROM vwDoc WHERE aAge = " & PreparaStr(Me.txtCve.Text)
        Existe_Agente()
        If bolExisteAge = True Then
            'No se permite la baja
            MessageBox.Show("No se permite la baja de este agente" & Chr(13) & Me.txtCve.Text & "  " & Me.txtDesc.Text.Trim & Chr(13) & "Existe en un documento. ", "Baja no permitida...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Try
                Proceso_borrar()
            Catch exc As Exception

            End Try
        End If
        ' The txtCve.Enabled and Focus steps repeat what Proceso_cancelar does, and Proceso_borrar
        ' has already called Proceso_cancelar on that path.
        Me.txtCve.Enabled = True
        Proceso_cancelar()
        Me.txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Unlike mnuConGpo_Click, this calls Proceso_claveAge explicitly after the code is set. When
    ''' the code is full length, TextChanged has already run the lookup once, so it runs twice.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Dim frm As New frmCxc_ConsultarAgentes
            frm.ShowDialog()
            If modClaveAge = "" Then
                Me.txtCve.Focus()
                Exit Sub
            Else
                Me.txtCve.Text = modClaveAge
                Proceso_claveAge()
                Me.txtDesc.Focus()
            End If
        Catch exc As Exception

        End Try
    End Sub

End Class
End Namespace
