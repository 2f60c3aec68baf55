Imports System.Data.SqlClient
Namespace WelnoNo
Public Class frmCxc_AltaSel2
    ''' <summary>
    ''' The handlers reuse this connection after the Dispose in each Finally, so Leer_Seleccion and
    ''' Actualiza_datos set its connection string again before every Open.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection()
    Dim cmdSel As New SqlCommand()
    ''' <summary>
    ''' Stays Nothing until the first ExecuteReader, which is why the Finally in Leer_Seleccion
    ''' checks it before closing.
    ''' </summary>
    Dim darSel As SqlDataReader
    Dim strSel As String
    ''' <summary>
    ''' Set by Leer_Seleccion and read by Proceso_grabar. It is never reset elsewhere, so it
    ''' reflects the last key that was read.
    ''' </summary>
    Dim bolExisteSel As Boolean
    ''' <summary>
    ''' intMensaje picks the prompt in Exhibe_mensaje. Respuesta is untyped and receives its
    ''' DialogResult, which Proceso_borrar compares with MsgBoxResult.Yes; both enums use the same
    ''' value for Yes.
    ''' </summary>
    Dim intMensaje As Integer, Respuesta
    ''' <summary>
    ''' Msg_Error fills only indices 0 and 1.
    ''' </summary>
    Dim MsgErr(10) As String

    Private Sub frmCxc_AltaSel2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lookup dialog returns its choice in modClaveSel. Clearing it stops a key left from
        ' an earlier use from being taken as a selection.
        modClaveSel = ""
        strSel = ""

        ' MsgErr must be filled before ValidaCampos reads it.
        Msg_Error()
        Inicializar_camposTxt()
        ' The description and the toolbar buttons stay disabled until a full key has been loaded
        ' by txtCve_TextChanged.
        ActivarInactivar_campos(False)
        Dim objResize As New claseResizeForm
        objResize.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()

        Dim objSistLogo As New claseLogoSierra
        objSistLogo.clase_ExhibeLogo()
        ' Failures loading the logo or the icon are ignored so the form still opens.
        Try
            Me.PicLogo.Image = objSistLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = objSistLogo.clase_icon
        Catch ex As Exception
        End Try
        txtCve.Focus()
    End Sub

    Private Sub txtCve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCve.TextChanged
        ' Fires once the key reaches its MaxLength of 3, whether typed, padded by KeyDown or set
        ' from the lookup dialog. It loads the selection and locks the key until Proceso_cancelar.
        If Len(txtCve.Text) = txtCve.MaxLength Then
            ActivarInactivar_campos(True)
            Leer_Seleccion()
            ' Locking the key keeps further text changes from reloading another row while its
            ' description is edited.
            txtCve.Enabled = False
            txtDesc.Focus()
        End If
    End Sub

    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' An empty key just keeps focus. For a key that already has three digits, StrDup gets
            ' a count of zero and the text does not change.
            If Len(txtCve.Text) <> 0 Then
                ' Left-pads with zeros to three digits, e.g. "7" becomes "007".
                txtCve.Text = StrDup(3 - Len(txtCve.Text), "0") & txtCve.Text
            Else
                txtCve.Focus()
            End If
        End If
    End Sub

    Private Sub txtCve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCve.KeyPress
        ' Enter, Tab and Escape are swallowed here while KeyDown does the padding. Only digits and
        ' control characters such as Backspace reach the box.
        If e.KeyChar = Convert.ToChar(Keys.Enter) _
        Or e.KeyChar = Convert.ToChar(Keys.Tab) _
        Or e.KeyChar = Convert.ToChar(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) _
        Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp
        ' Up or Escape discards the edits and returns to key entry.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Proceso_cancelar()
        End If
    End Sub

    Private Sub mnuConSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConSel.Click
        Proceso_consultar()
    End Sub

    Private Sub Inicializar_camposTxt()
        txtCve.Text = ""
        txtDesc.Text = ""
        ErrorProv.SetError(txtCve, "")
        ErrorProv.SetError(txtDesc, "")
    End Sub

    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txtDesc.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Reads the row for the current key and takes column 1 as the description. When no row
    ''' matches, bolExisteSel stays False, so the next save inserts.
    ''' </summary>
    Private Sub Leer_Seleccion()
        Try
            bolExisteSel = False
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strSel = "SELECT * FROM OpeSel WHERE OpeSel_Clave = @Clave"
            cmdSel = New SqlCommand(strSel, cnnBDOpe)
            cmdSel.Parameters.AddWithValue("@Clave", txtCve.Text)
            ' bolExisteSel decides between UPDATE and INSERT in Proceso_grabar.
            darSel = cmdSel.ExecuteReader()
            If darSel.Read Then
                Try
                    ' A NULL description makes GetString throw, and the field is left empty
                    ' instead.
                    txtDesc.Text = darSel.GetString(1).Trim()
                Catch ex As Exception
                    txtDesc.Text = ""
                End Try
                bolExisteSel = True
            End If

        Catch exc As Exception
            ' After an error bolExisteSel is still False, so a save that follows would try an
            ' INSERT.
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If darSel IsNot Nothing Then darSel.Close()
            cmdSel.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Proceso_grabar()
        ' A failed validation exits before Proceso_cancelar, so the user's entries remain on
        ' screen for correction.
        If ValidaCampos() = False Then
            Exit Sub
        End If
        Try
            ' Actualiza_datos runs whatever strSel holds, so the statement must be chosen before
            ' each call.
            If bolExisteSel = True Then
                strSel = "UPDATE OpeSel SET OpeSel_Des = @Des WHERE OpeSel_Clave = @Clave"
                Actualiza_datos()
                ' strTipo and strActividad are set only after Actualiza_datos returns, just before
                ' Registra_seguridad is called.
                strTipo = "M"
                strActividad = "Modificación: Selección, " & txtCve.Text & ", " & txtDesc.Text.Trim
            Else
                ' With no column list, the values go in table column order: key first, then
                ' description.
                strSel = "INSERT INTO OpeSel VALUES (@Clave, @Des)"
                Actualiza_datos()
                strTipo = "A"
                strActividad = "Alta: Selección, " & txtCve.Text & ", " & txtDesc.Text.Trim
            End If
            Registra_seguridad()
            Beep()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs after success or failure, so the form always goes back to key entry.
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Clearing txtCve fires TextChanged with length 0, which does not match MaxLength, so nothing
    ''' is loaded.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        txtCve.Enabled = True
        txtCve.Focus()
    End Sub

    Private Sub Proceso_borrar()
        ' Value 1 selects the delete confirmation in Exhibe_mensaje.
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = MsgBoxResult.Yes Then
            Try
                ' The DELETE uses the locked key. The description is only used for the activity
                ' text.
                strSel = "DELETE OpeSel WHERE OpeSel_Clave = @Clave"
                Actualiza_datos()
                strTipo = "B"
                strActividad = "Baja: Selección, " & txtCve.Text & ", " & txtDesc.Text.Trim
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' A No answer skips the delete but still returns the form to key entry.
        Proceso_cancelar()
    End Sub

    Private Sub Proceso_consultar()
        Dim objConSel As New frmCxc_ConsultarSelecciones
        objConSel.ShowDialog()

        ' An empty modClaveSel means the dialog was closed with no selection chosen.
        If modClaveSel = "" Then
            txtCve.Focus()
        Else
            ' Setting the text runs txtCve_TextChanged, which loads the selection.
            Proceso_cancelar()
            ' Proceso_cancelar has just emptied the key, so this assignment always changes the
            ' text. That includes picking the same key that was shown before.
            txtCve.Text = modClaveSel
            txtDesc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs strSel with the key and the description as parameters; errors are rethrown, so the
    ''' caller's Catch shows them and the change is not logged.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            cmdSel = New SqlCommand(strSel, cnnBDOpe)
            cmdSel.Parameters.AddWithValue("@Clave", txtCve.Text)
            cmdSel.Parameters.AddWithValue("@Des", txtDesc.Text.Trim)
            cmdSel.ExecuteNonQuery()
        Catch exc As Exception
            ' The Finally still disposes the command and connection before the exception reaches
            ' the caller's Catch.
            Throw
        Finally
            cmdSel.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "La clave de selección va de 001 a 100"
    End Sub

    ''' <summary>
    ''' Val reads the padded key as a number. For example, "007" gives 7 and passes, while "000"
    ''' gives 0 and "101" gives 101, and both are rejected.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        ' A client keeps its selections in a vector of 100 positions (OpeCli_Sel), one per key.
        If Val(txtCve.Text) < 1 Or Val(txtCve.Text) > 100 Then
            Beep()
            ErrorProv.SetError(txtCve, MsgErr(1))
            Return False
        End If
        ErrorProv.SetError(txtCve, "")

        ' The description is checked trimmed, matching the trimmed value Actualiza_datos saves.
        If txtDesc.Text.Trim = "" Then
            Beep()
            ErrorProv.SetError(txtDesc, MsgErr(0))
            txtDesc.Focus()
            Return False
        End If
        ErrorProv.SetError(txtDesc, "")
        Return True
    End Function

    Private Sub Exhibe_mensaje()
        ' Any other value of intMensaje leaves Respuesta unchanged.
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    ''' <summary>
    ''' The toolbar handlers discard any exception that escapes. The Proceso routines already show
    ''' database errors in their own message boxes.
    ''' </summary>
    Private Sub ConsultaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
        Try
            Proceso_consultar()
        Catch ex As Exception
        End Try
    End Sub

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

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Try
            Proceso_borrar()
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
