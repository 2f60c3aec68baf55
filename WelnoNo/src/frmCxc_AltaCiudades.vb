' Maintains the OpeCiu city table from a single form. A city key is typed, or taken from
' modClaveCiudad after the frmCxc_ConsultaCiudades dialog closes, and is then read. Its name,
' state and country are edited, and Save writes an UPDATE or an INSERT depending on whether that
' read found a row. Every statement is built the same way: lstParametros is cleared, PreparaStr
' adds one parameter per value and returns its @p name for the SQL text, and the text is then run
' by a reader or by Actualiza_datos. Deleting first checks OpePrv on a second connection and is
' refused when a supplier uses the city. After each save, delete or cancel, the fields are cleared
' and only the key box is left open.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_AltaCiudades
    Dim claExhibeLogo As New claseExhibeLogo

    ''' <summary>
    ''' cnnBDOpe serves every read and write on OpeCiu; cnnBDOpeTrans is used only by the supplier
    ''' check in Leer_Trans.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDOpeTrans As New SqlConnection
    Dim dapCiudades As New SqlDataAdapter
    Dim darCiudades As SqlDataReader
    Dim cmdCiudades As New SqlCommand
    Dim strCiudades As String

    Dim dapTrans As New SqlDataAdapter
    Dim darTrans As SqlDataReader
    Dim cmdTrans As New SqlCommand
    Dim strTrans As String
    Dim bolExiste As Boolean

    Dim cmdDatos As New SqlCommand
    Dim strDatos As String
    Dim lstParametros As New List(Of SqlParameter)
    Dim claRegSeg As New claseRegistraSeguridad
    ''' <summary>
    ''' Set by Leer_Ciudad and read by Proceso_grabar to choose between UPDATE (True) and INSERT
    ''' (False).
    ''' </summary>
    Dim bolExisteRegistro As Boolean
    Dim intMensaje As Integer
    ''' <summary>
    ''' Holds the button pressed in the Exhibe_mensaje confirmation; Proceso_borrar compares it with
    ''' vbYes, which has the same value as DialogResult.Yes.
    ''' </summary>
    Dim Respuesta As Object
    Dim bolError As Boolean
    Dim intI As Integer
    ''' <summary>
    ''' strTemporal is the input and bolError the output of Valida_campoComilla; callers load one
    ''' field at a time and test bolError straight after.
    ''' </summary>
    Dim strTemporal As String

    ''' <summary>
    ''' Eleven slots, of which Msg_Error fills 0 to 7; it runs at load so the validators find their
    ''' texts already set.
    ''' </summary>
    Dim MsgErr(10) As String

    Private Sub FrmCom_AltaCiudades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears the shared key, so Proceso_consultarCiudades can tell a fresh choice from an
        ' earlier one.
        modClaveCiudad = ""
        Msg_Error()

        Inicializar_camposTxt()
        ' Starts with only the key box and the consult action usable; Save, New and Delete wait
        ' until a key has been read.
        ActivarInactivar_controles(False)


        Dim objRsizeForm As New claseResizeForm()
        objRsizeForm.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()

        Dim objLogoSierra As New claseLogoSierra
        objLogoSierra.clase_ExhibeLogo()

        ' A missing logo or icon is ignored, and the form keeps its default image.
        Try
            PicLogo.Image = objLogoSierra.clase_picLogo1c
        Catch objError As Exception
        End Try

        Try
            Me.Icon = objLogoSierra.clase_icon
        Catch objError As Exception
        End Try

        txtClaveCiudad.Focus()
    End Sub
    Private Sub FrmCom_AltaCiudades_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        txtClaveCiudad.Focus()

    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Proceso_consultarCiudades()

    End Sub
    Private Sub txtClaveCiudad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaveCiudad.TextChanged
        ' A key reaching exactly three characters is looked up at once and the box is locked.
        ' Clearing the box fires this event too, but with length zero it does nothing.
        If Len(txtClaveCiudad.Text) = 3 Then
            Proceso_claveCiudad()
            txtClaveCiudad.Enabled = False

        End If
    End Sub
    Private Sub txtClaveCiudad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClaveCiudad.KeyDown
        ' Lets a key shorter than three characters be looked up with Enter or Down, after the same
        ' empty and quote checks.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            If Valida_ClaveCiudad() = True Then
                Proceso_claveCiudad()
                txtClaveCiudad.Enabled = False
            End If
        End If
    End Sub
    Private Sub cstrNombreCiudad_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cstrNombreCiudad.KeyUp
        ' Up or Escape in the name field abandons the current city, with the same steps as
        ' Proceso_cancelar.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_camposTxt()
            ActivarInactivar_controles(False)
            txtClaveCiudad.Enabled = True
            txtClaveCiudad.Focus()
        End If

    End Sub
    Private Sub Proceso_consultarCiudades()
        Dim frmConsultarCiudades As New frmCxc_ConsultaCiudades
        frmConsultarCiudades.ShowDialog()
        ' An empty key after the dialog means nothing was chosen, and the form stays waiting for a
        ' key.
        If modClaveCiudad = "" Then
            txtClaveCiudad.Focus()

        Else
            ' Assigning the key fires TextChanged, which for a three-character key already runs
            ' Proceso_claveCiudad before the lines below.
            txtClaveCiudad.Text = modClaveCiudad
            ActivarInactivar_controles(True)
            Leer_Ciudad()
            txtClaveCiudad.Enabled = False
            cstrNombreCiudad.Focus()
            cstrNombreCiudad.Text = cstrNombreCiudad.Text.Trim
            cstrNombreCiudad.SelectAll()
        End If


    End Sub
    Private Sub Proceso_grabar()
        If ValidaCampos() = False Then
            Exit Sub
        End If

        ' bolExisteRegistro comes from the last Leer_Ciudad. If that read failed it is False, and
        ' the save becomes an INSERT.
        If bolExisteRegistro = True Then
            Try
                lstParametros.Clear()
                ' Parameters are numbered in call order. Here the city name is @p0, state @p1,
                ' country @p2 and the key @p3, and a blank field is stored as NULL.
                strCiudades = "UPDATE OpeCiu SET " _
                            & "OpeCiu_Ciu = " & PreparaStr(cstrNombreCiudad.Text.Trim) & " " _
                            & ",OpeCiu_Edo = " & PreparaStr(cstrNombreEstado.Text.Trim) & " " _
                            & ",OpeCiu_Pai = " & PreparaStr(cstrNombrePais.Text.Trim) & " " _
                            & "WHERE OpeCiu_Cve = " & PreparaStr(txtClaveCiudad.Text.Trim)

                dapCiudades.UpdateCommand = New SqlCommand(strCiudades, cnnBDOpe)
                strDatos = strCiudades
                Actualiza_datos()

                modClaveCiudad = txtClaveCiudad.Text
                strTipo = "M"
                strActividad = "Modificación: " _
                            & "Ciudad, " & txtClaveCiudad.Text _
                                & ", " & cstrNombreCiudad.Text _
                                & ", " & cstrNombrePais.Text
                Registra_seguridad()
                Beep()

            Catch objError As Exception

                MessageBox.Show("Error al modificar ciudades:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                dapCiudades.Dispose()
            End Try


        Else


            Try
                lstParametros.Clear()
                ' VALUES is positional, so this relies on OpeCiu ordering key, city, state and
                ' country. That is the same order Leer_Ciudad reads by ordinals 1 to 3. The key
                ' becomes @p0.
                strCiudades = "INSERT INTO OpeCiu " _
                              & "VALUES (" & PreparaStr(txtClaveCiudad.Text.Trim) _
                              & "," & PreparaStr(cstrNombreCiudad.Text.Trim) _
                              & "," & PreparaStr(cstrNombreEstado.Text.Trim) _
                              & "," & PreparaStr(cstrNombrePais.Text.Trim) & ")"

                dapCiudades.InsertCommand = New SqlCommand(strCiudades, cnnBDOpe)
                strDatos = strCiudades
                Actualiza_datos()

                modClaveCiudad = txtClaveCiudad.Text
                strTipo = "A"
                strActividad = "Alta: " _
                              & "Ciudad, " & txtClaveCiudad.Text _
                              & ", " & cstrNombreCiudad.Text
                Registra_seguridad()
                Beep()

            Catch objError As Exception
                MessageBox.Show("Error al insertar ciudad: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)


            Finally
                dapCiudades.Dispose()
            End Try


        End If
        ' Runs after success and after a shown error alike, so a failed save still discards what
        ' was typed.
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClaveCiudad.Enabled = True
        txtClaveCiudad.Focus()
    End Sub
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClaveCiudad.Enabled = True
        txtClaveCiudad.Focus()

    End Sub
    Private Sub Proceso_borrar()
        ' Message 1 is the yes/no delete confirmation whose answer lands in Respuesta.
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = vbYes Then
            Try
                lstParametros.Clear()
                ' The key becomes @p0. Answering No skips the delete, but the form is still
                ' cleared below.
                strCiudades = "DELETE OpeCiu " _
                             & "WHERE OpeCiu_Cve = " & PreparaStr(txtClaveCiudad.Text.Trim)
                dapCiudades.DeleteCommand = New SqlCommand(strCiudades, cnnBDOpe)
                strDatos = strCiudades
                Actualiza_datos()

                strTipo = "B"
                strActividad = "Baja: " _
                     & "Ciudad, " & txtClaveCiudad.Text _
                     & ", " & cstrNombreCiudad.Text _
                     & ", " & cstrNombrePais.Text
                Registra_seguridad()
                Beep()


            Catch objError As Exception

                MessageBox.Show("Error al borrar ciudad:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                dapCiudades.Dispose()
            End Try

        End If
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClaveCiudad.Enabled = True
        txtClaveCiudad.Focus()

    End Sub
    Private Sub Proceso_claveCiudad()
        ' A key that is empty or holds a quote leaves the edit controls disabled and reads
        ' nothing.
        If Valida_ClaveCiudad() = False Then
            Exit Sub

        Else
            ActivarInactivar_controles(True)
            Leer_Ciudad()


        End If
    End Sub

    Private Sub Leer_Ciudad()
        Try
            ' Reset first so a missing row or a failed query leaves the next save as an INSERT.
            bolExisteRegistro = False
            'se abre la conexión con la base de datos
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            lstParametros.Clear()
            ' The reader runs cmdCiudades, which carries the @p0 parameter built here.
            strCiudades = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = " _
                          & PreparaStr(txtClaveCiudad.Text.Trim)
            cmdCiudades = New SqlCommand(strCiudades, cnnBDOpe)
            cmdCiudades.Parameters.AddRange(lstParametros.ToArray())
            dapCiudades.SelectCommand = New SqlCommand(strCiudades, cnnBDOpe)
            darCiudades = cmdCiudades.ExecuteReader

            ' A key with no row leaves the fields as typed, which is how a new city is entered.
            If darCiudades.HasRows = True Then
                If darCiudades.Read = True Then
                    ' Each column is read separately. A NULL makes GetString throw, and only that
                    ' field is blanked; the others still load.
                    Try
                        cstrNombreCiudad.Text = darCiudades.GetString(1).Trim
                    Catch objError As Exception
                        cstrNombreCiudad.Text = ""
                    End Try

                    Try
                        cstrNombreEstado.Text = darCiudades.GetString(2).Trim
                    Catch objError As Exception
                        cstrNombreEstado.Text = ""
                    End Try

                    Try
                        cstrNombrePais.Text = darCiudades.GetString(3).Trim
                    Catch objError As Exception
                        cstrNombrePais.Text = ""
                    End Try
                    ' Set only after a row was read, so it marks an UPDATE for Proceso_grabar.
                    bolExisteRegistro = True
                End If
            End If
        Catch objError As Exception
            MessageBox.Show(objError.Message.ToString)
        Finally
            'Se cierra el DataReader
            cmdCiudades.Dispose()
            dapCiudades.Dispose()
            ' The reader is closed before the connection in this Finally block, and only if
            ' ExecuteReader produced one.
            If darCiudades IsNot Nothing Then darCiudades.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()


        End Try


    End Sub
    ''' <summary>
    ''' Runs strDatos with the parameters in lstParametros, so both must be set just before the
    ''' call. Errors are rethrown to the caller's Catch, which shows them, so the caller's logging
    ''' and beep are skipped after a failed statement.
    ''' </summary>
    Private Sub Actualiza_datos()

        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            ' The command gets the parameters that PreparaStr added for strDatos. The list is
            ' copied into an array, so clearing it later does not alter this command.
            cmdDatos.Parameters.AddRange(lstParametros.ToArray())
            cmdDatos.ExecuteNonQuery()
        Catch objError As Exception
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' One switch for the three edit fields and the Save, New and Delete buttons. False leaves only
    ''' the key box and consult usable.
    ''' </summary>
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)
        cstrNombreCiudad.Enabled = bolValor
        cstrNombreEstado.Enabled = bolValor
        cstrNombrePais.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor

    End Sub
    Private Sub Inicializar_camposTxt()
        txtClaveCiudad.Clear()
        cstrNombreCiudad.Clear()
        cstrNombreEstado.Clear()
        cstrNombrePais.Clear()

    End Sub
    Private Sub Valida_campoComilla()
        bolError = False
        ' Scans 1-based with Mid and stops at the first single quote. For "O'Higgins" it stops at
        ' intI = 2 with bolError True. An empty string skips the loop and leaves bolError False.
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        'Función que agrega un parámetro para la instrucción SQL y devuelve su nombre'
        Dim strNombre As String = "@p" & lstParametros.Count
        ' Whitespace-only input is stored as DBNull, not as an empty string. Other values are
        ' trimmed first.
        If strValor.Trim = "" Then
            lstParametros.Add(New SqlParameter(strNombre, DBNull.Value))
        Else
            lstParametros.Add(New SqlParameter(strNombre, strValor.Trim()))
        End If
        Return strNombre
    End Function
    Private Function ValidaCampos() As Boolean


        ' Only the city name is required. State and country may be blank and are then saved as
        ' NULL through PreparaStr.
        If cstrNombreCiudad.Text = "" Then
            Beep()
            ErrorProv.SetError(cstrNombreCiudad, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(cstrNombreCiudad, "")
        End If
        ' Each field is checked in turn, and the first one with a quote gets the error mark and
        ' stops the save.
        strTemporal = cstrNombreCiudad.Text
        Valida_campoComilla()
        If bolError = True Then
            Beep()
            ErrorProv.SetError(cstrNombreCiudad, MsgErr(1))
            Return False
        Else
            ErrorProv.SetError(cstrNombreCiudad, "")
        End If

        strTemporal = cstrNombreEstado.Text
        Valida_campoComilla()
        If bolError = True Then
            Beep()
            ErrorProv.SetError(cstrNombreEstado, MsgErr(1))
            Return False
        Else
            ErrorProv.SetError(cstrNombreEstado, "")
        End If

        strTemporal = cstrNombrePais.Text
        Valida_campoComilla()
        If bolError = True Then
            Beep()
            ErrorProv.SetError(cstrNombrePais, MsgErr(1))
            Return False
        Else
            ErrorProv.SetError(cstrNombrePais, "")
        End If

        Return True
    End Function
    Private Function Valida_ClaveCiudad() As Boolean
        ' Same two checks as ValidaCampos, applied to the key. A failure leaves the error mark
        ' beside the key box.
        If txtClaveCiudad.Text = "" Then
            Beep()
            ErrorProv.SetError(txtClaveCiudad, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtClaveCiudad, "")
        End If

        strTemporal = txtClaveCiudad.Text
        Valida_campoComilla()
        If bolError = True Then
            Beep()
            ErrorProv.SetError(txtClaveCiudad, MsgErr(1))
            Return False
        Else
            ErrorProv.SetError(txtClaveCiudad, "")
        End If

        Return True
    End Function
    Private Function Valida_RegistroCiudad() As Boolean


        If cstrNombreCiudad.Text = "" Then
            Beep()
            ErrorProv.SetError(txtClaveCiudad, MsgErr(6))
            Return False
        Else
            ErrorProv.SetError(txtClaveCiudad, "")
        End If
        Return True
    End Function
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
    Private Sub Exhibe_mensaje()
        ' Case 1 sets Respuesta. Case 2 only informs and leaves Respuesta unchanged, and other
        ' values show nothing.
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                Exit Sub
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub
    ''' <summary>
    ''' bolExiste becomes True when a supplier in OpePrv has the city. It is cleared first, so it
    ''' stays False if the query fails.
    ''' </summary>
    Private Sub Leer_Trans()
        bolExiste = False
        Try
            cnnBDOpeTrans.ConnectionString = modstrcnnBDOpe
            cnnBDOpeTrans.Open()
            ' Clears the shared parameter list, so the city key is @p0 here. Proceso_borrar clears
            ' it again before building the DELETE.
            lstParametros.Clear()
            strTrans = "SELECT * FROM OpePrv WHERE OpePrv_Ciu = " & PreparaStr(txtClaveCiudad.Text.Trim)
            cmdTrans = New SqlCommand(strTrans, cnnBDOpeTrans)
            cmdTrans.Parameters.AddRange(lstParametros.ToArray())
            darTrans = cmdTrans.ExecuteReader
            ' Only the presence of a row matters; the supplier columns are never read.
            If darTrans.HasRows Then
                bolExiste = True
            End If
        Catch objError As Exception
            MessageBox.Show(objError.Message.ToString)
        Finally
            cmdTrans.Dispose()
            If darTrans IsNot Nothing Then darTrans.Close()
            cnnBDOpeTrans.Close()
            cnnBDOpeTrans.Dispose()
        End Try
    End Sub
    Private Sub ConsultaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
        Try
            Proceso_consultarCiudades()
        Catch err As Exception
            MessageBox.Show(err.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            ' Errors that escape Proceso_grabar, such as validation failures, are shown here;
            ' statement errors are already shown inside it.
            Proceso_grabar()
        Catch err As Exception
            MessageBox.Show(err.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            ' New behaves as cancel: it discards the current city, and any error is dropped
            ' silently.
            Proceso_cancelar()
        Catch err As Exception
        End Try
    End Sub
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        ' A city that a supplier has is not deleted, and Proceso_borrar is not called.
        Leer_Trans()
        ' bolExiste is also False when the supplier query failed, so in that case the delete
        ' confirmation is still offered.
        If bolExiste = True Then
            MessageBox.Show("No se permite la baja de este registro " & vbCr & txtClaveCiudad.Text & " " & cstrNombreCiudad.Text & vbCr & "Ya está asignado a un proveedor. ", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Errors escaping Proceso_borrar are dropped silently; statement failures are shown
            ' inside it.
            Try
                Proceso_borrar()
            Catch err As Exception
            End Try
        End If
    End Sub
End Class
End Namespace
