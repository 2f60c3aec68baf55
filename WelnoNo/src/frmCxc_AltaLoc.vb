' Maintains rows of the CxcLoc table, each keyed by a three-digit code and holding a description
' and a URL. Typing three digits in txtClave validates the code, enables the edit controls and
' runs Leer_Loc, which fills the fields and sets bolExisteRegistro when the row exists. Saving
' then issues an UPDATE or an INSERT depending on that flag, and deleting asks for confirmation
' first. Every statement gets its values through PreparaStr, which appends parameters to the
' shared prmDatos list, so the list is cleared before each statement and the same list is handed
' to the command that runs it. After save, delete or cancel the form goes back to code entry.
Imports System.Data.SqlClient

Namespace WelnoNo
Partial Public Class frmCxc_AltaLoc

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shared by Leer_Loc and Actualiza_datos; each sets the connection string, opens the
    ''' connection and closes it before returning.
    ''' </summary>
    Dim cnnBDCxc As New System.Data.SqlClient.SqlConnection
    Dim cmdLoc As New SqlCommand
    Dim dasLoc As New DataSet
    Dim dapLoc As New SqlDataAdapter
    Dim davLoc As New DataView
    Dim DarLoc As SqlDataReader
    Dim cmdDatos As New SqlCommand
    Dim strDatos As String
    ''' <summary>
    ''' Filled by PreparaStr; its current count names the next parameter, so it must be cleared
    ''' before each statement is built.
    ''' </summary>
    Dim prmDatos As New List(Of SqlParameter)
    Dim strLoc As String
    ''' <summary>
    ''' Set by Leer_Loc only when a row with the current code was read; Proceso_grabar uses it to
    ''' choose UPDATE or INSERT.
    ''' </summary>
    Dim bolExisteRegistro As Boolean
    Dim intMensaje As Integer
    ''' <summary>
    ''' Receives the Yes/No answer from Exhibe_mensaje case 1, read by Proceso_borrar.
    ''' </summary>
    Dim Respuesta
    ''' <summary>
    ''' Output of Valida_campoComilla for the text placed in strTemporal.
    ''' </summary>
    Dim bolError As Boolean
    Dim intI As Integer
    Dim strTemporal As String
    ''' <summary>
    ''' Messages loaded by Msg_Error; the validators use entries 0 and 1.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim toolTip As New ToolTip
    Dim strNumLoc As String
    Dim strFechag, strHorag As String
#Region "Eventos del Formulario"

    Private Sub frmCnr_AltaLoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared so the consultation dialog's result is read fresh in
        ' Proceso_consulta_localizaciones.
        modClave = ""

        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        Msg_Error()
        Tool_tips()
        '----------------------------------------------------------------------------
        Dim ResizeForm As New claseResizeForm
        ResizeForm.ResizeForm(Me, mWidht, mHeight) '---resoluciòn de pantallas
        '----------------------------------------------------------------------------
        '
        Me.CenterToScreen()
        '
        ' Colocacion de logo seleccionado
        '
        Dim cLogoSierra As New claseLogoSierra
        cLogoSierra.clase_ExhibeLogo()
        '
        ' Cargando logo
        '
        Try
            ' Failures loading the logo or the icon are ignored, so the form still opens without
            ' them.
            PicLogo.Image = cLogoSierra.clase_picLogo1c
        Catch ex As System.Exception
        End Try
        '
        ' Cargando icono de la forma
        '
        Try
            Me.Icon = cLogoSierra.clase_icon
        Catch ex As System.Exception
        End Try
        txtClave.Focus()
    End Sub

    Private Sub frmCnr_AltaLoc_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClave.Enabled = True
        txtClave.Focus()
    End Sub

    Private Sub txtClave_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.TextChanged
        ' The lookup runs only when the length reaches exactly 3, e.g. after typing "042", or
        ' after Enter pads "7" to "007" in KeyDown.
        If Len(txtClave.Text) = 3 Then
            If Valida_clave() = False Then Exit Sub
            ActivarInactivar_controles(True)
            Leer_Loc()
            cstrLoc1.Focus()
        End If
    End Sub

    Private Sub txtClave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClave.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            ' Left-pads with zeros to three characters: "7" becomes "007", "42" becomes "042"; the
            ' text change then fires TextChanged.
            txtClave.Text = StrDup(3 - Len(txtClave.Text.Trim), "0") & txtClave.Text.Trim
        End If
    End Sub

    Private Sub txtClave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClave.KeyPress
        ' Enter, Tab and Escape are swallowed so they never reach the text; Enter has already been
        ' handled by KeyDown.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
            Exit Sub
        End If
        ' Only digits and control characters such as Backspace get through; every other key is
        ' discarded.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cstrLoc1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cstrLoc1.KeyUp
        ' Up or Escape in the description abandons the current record and returns to code entry.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_camposTxt()
            ActivarInactivar_controles(False)
            txtClave.Enabled = True
            txtClave.Focus()
        End If
    End Sub

    Private Sub mnuConLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConLoc.Click
        Proceso_consulta_localizaciones()
        ' A code left in modClaveLoc is copied to txtClave, which starts the lookup when it has
        ' three characters.
        If Len(modClaveLoc) <> 0 Then
            txtClave.Text = modClaveLoc
        Else
            modClaveLoc = ""
        End If
        cstrLoc1.Focus()
    End Sub

#End Region

#Region "Metodos Generales"

    Private Sub Proceso_grabar()

        ' On a validation failure nothing is reset, so the user can correct the entered values.
        If ValidaCampos() = False Then Exit Sub

        ' Decided by the last Leer_Loc: if code "005" was found the row is updated, otherwise a
        ' new row is inserted.
        If bolExisteRegistro = True Then
            Try
                prmDatos.Clear()
                ' The PreparaStr calls run left to right, so the description becomes @p0, the URL
                ' @p1 and the code @p2; blank values are stored as NULL.
                strLoc = "UPDATE CxcLoc SET CxcLoc_Des = " & PreparaStr(cstrLoc1.Text.Trim) & _
                         " ,CxcLoc_Url = " & PreparaStr(cStrUrl.Text.Trim) & _
                         " WHERE CxcLoc_Cve = " & PreparaStr(txtClave.Text.Trim)
                ' Execution goes through Actualiza_datos, which uses strDatos and prmDatos rather
                ' than the adapter.
                dapLoc.UpdateCommand = New SqlClient.SqlCommand(strLoc, cnnBDCxc)
                strDatos = strLoc
                Call Actualiza_datos()
                modClave = txtClave.Text
                ' strTipo and strActividad are the inputs of Registra_seguridad; "M" marks a
                ' modification and "A" an addition.
                strTipo = "M"
                strActividad = "Modificación localización " & txtClave.Text.Trim & " " & cstrLoc1.Text.Trim & " " & cStrUrl.Text.Trim
                Call Registra_seguridad()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapLoc.Dispose()
                Beep()
            End Try
        Else
            Try
                strFechag = Format(Today.Date, "yyyyMMdd")
                strHorag = TimeOfDay.ToLongTimeString
                prmDatos.Clear()
                ' No column list, so values go in table column order: code @p0, description @p1,
                ' URL @p2.
                strLoc = "INSERT INTO CxcLoc VALUES (" & PreparaStr(txtClave.Text.Trim) & "," _
                              & PreparaStr(cstrLoc1.Text.Trim) & "," _
                              & PreparaStr(cStrUrl.Text.Trim) & ")"
                dapLoc.InsertCommand = New SqlClient.SqlCommand(strLoc, cnnBDCxc)
                strDatos = strLoc
                Call Actualiza_datos()
                modClave = txtClave.Text
                strTipo = "A"
                strActividad = "Alta localización " & txtClave.Text.Trim & " " & cstrLoc1.Text.Trim & " " & cStrUrl.Text.Trim
                Call Registra_seguridad()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapLoc.Dispose()
                Beep()
            End Try
        End If


        ' Runs after either branch, including when the Catch has shown an error, so the form
        ' always returns to code entry.
        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClave.Enabled = True
        txtClave.Focus()
    End Sub

    Private Sub Proceso_cancelar()

        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClave.Enabled = True
        txtClave.Focus()
    End Sub

    Private Sub Proceso_borrar()
        intMensaje = 1
        Call Exhibe_mensaje()
        ' Only a Yes answer deletes; the form is reset either way.
        If Respuesta = MsgBoxResult.Yes Then

            Try
                prmDatos.Clear()
                ' The untrimmed text is passed, but PreparaStr trims it before storing the
                ' parameter.
                strLoc = "DELETE FROM CxcLoc WHERE CxcLoc_Cve = " & PreparaStr(txtClave.Text)
                dapLoc.DeleteCommand = New SqlClient.SqlCommand(strLoc, cnnBDCxc)
                strDatos = strLoc
                Call Actualiza_datos()
            Catch ex As Exception
                MessageBox.Show("Error al borrar: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapLoc.Dispose()
                Beep()
            End Try
        End If

        Inicializar_camposTxt()
        ActivarInactivar_controles(False)
        txtClave.Enabled = True
        txtClave.Focus()

    End Sub

    Private Sub Proceso_consulta_localizaciones()
        Dim frmConLoc As New frmCxc_ConsultaLoc
        frmConLoc.ShowDialog()
        ' An empty modClave after the dialog leaves focus on the code; otherwise the value goes
        ' into txtClave and loads the row through TextChanged.
        If modClave = "" Then
            txtClave.Focus()
        Else
            txtClave.Text = modClave
        End If

    End Sub

    Private Sub Leer_Loc()
        Try
            ' Reset before the query so that an error or a missing row leaves the code treated as
            ' new.
            bolExisteRegistro = False
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            prmDatos.Clear()
            strLoc = "SELECT * FROM CxcLoc WHERE CxcLoc_Cve = " & PreparaStr(txtClave.Text)
            cmdLoc = New SqlClient.SqlCommand(strLoc, cnnBDCxc)
            ' The only parameter is @p0, created by PreparaStr for the code.
            cmdLoc.Parameters.AddRange(prmDatos.ToArray)
            dapLoc.SelectCommand = New SqlClient.SqlCommand(strLoc, cnnBDCxc)
            DarLoc = cmdLoc.ExecuteReader()
            If DarLoc.HasRows = True Then
                If DarLoc.Read Then
                    Try
                        ' Columns are read by position, 1 for description and 2 for URL; a NULL or
                        ' non-string value throws and the field is left empty.
                        cstrLoc1.Text = DarLoc.GetString(1).Trim
                    Catch ex As System.Exception
                        cstrLoc1.Text = ""
                    End Try
                    Try
                        cStrUrl.Text = DarLoc.GetString(2).Trim
                    Catch ex As System.Exception
                        cStrUrl.Text = ""
                    End Try
                    bolExisteRegistro = True

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdLoc.Dispose()
            dapLoc.Dispose()
            If DarLoc IsNot Nothing Then DarLoc.Close()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

        '
        '   activar / desactivar botones - opción de borrado
        '
        If bolExisteRegistro = True Then
            BorrarToolStripButton.Enabled = True
        Else
            BorrarToolStripButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs strDatos with whatever is in prmDatos at that moment. Errors are rethrown, so the
    ''' caller's Catch shows them and skips its next steps.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCxc)
            ' The parameter names here must match the @p names written into strDatos by
            ' PreparaStr.
            cmdDatos.Parameters.AddRange(prmDatos.ToArray)
            cmdDatos.ExecuteNonQuery()

        Catch ex As Exception
            ' Rethrown so the caller's Catch reports the error and skips its remaining steps, such
            ' as Registra_seguridad.
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDCxc.Close()
        End Try
    End Sub

#End Region

#Region "Metodos de Apoyo"

    ''' <summary>
    ''' True enables the description, URL and the Guardar, Nuevo and Borrar buttons; False leaves
    ''' only code entry usable.
    ''' </summary>
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)

        cstrLoc1.Enabled = bolValor
        cStrUrl.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        NuevoToolStripButton.Enabled = bolValor
        BorrarToolStripButton.Enabled = bolValor
    End Sub

    Private Sub Inicializar_camposTxt()

        txtClave.Clear()
        cstrLoc1.Clear()
        cStrUrl.Clear()
        Limpiar_ErrorProv()
    End Sub

    Private Sub Valida_campoComilla()
        bolError = False
        ' Mid is 1-based; the scan stops at the first apostrophe, and an empty string leaves
        ' bolError False.
        For intI = 1 To Len(strTemporal)
            If Mid(strTemporal, intI, 1) = "'" Then
                bolError = True
                Exit For
            End If
        Next intI
    End Sub

    Private Function PreparaStr(ByVal strValor As String) As String
        ' The name comes from the current count: the first call after Clear gives @p0 and the
        ' second @p1.
        Dim strNombre As String = "@p" & prmDatos.Count
        ' Blank or whitespace-only input becomes DBNull; anything else is stored trimmed.
        If strValor.Trim = "" Then
            prmDatos.Add(New SqlParameter(strNombre, DBNull.Value))
        Else
            prmDatos.Add(New SqlParameter(strNombre, strValor.Trim))
        End If
        PreparaStr = strNombre
    End Function

    Private Function ValidaCampos() As Boolean

        ' The description is required and may not contain an apostrophe; the URL may be empty but
        ' is also checked for apostrophes.
        If cstrLoc1.Text = "" Then
            Beep()
            ErrorProv.SetError(cstrLoc1, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(cstrLoc1, "")
            strTemporal = cstrLoc1.Text.Trim
            Valida_campoComilla()
            If bolError = True Then
                Beep()
                ErrorProv.SetError(cstrLoc1, MsgErr(1))
                Return False
            Else
                ErrorProv.SetError(cstrLoc1, "")
            End If
        End If


        strTemporal = cStrUrl.Text
        Valida_campoComilla()
        If bolError = True Then
            Beep()
            ErrorProv.SetError(cStrUrl, MsgErr(1))
            Return False
        Else
            ErrorProv.SetError(cStrUrl, "")
        End If

        Return True

    End Function

    Private Function Valida_clave() As Boolean

        ' The code must be non-empty and free of apostrophes; the KeyPress filter normally already
        ' limits it to digits.
        If txtClave.Text = "" Then
            Beep()
            ErrorProv.SetError(txtClave, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(txtClave, "")
            strTemporal = txtClave.Text
            Valida_campoComilla()
            If bolError = True Then
                Beep()
                ErrorProv.SetError(txtClave, MsgErr(1))
                Return False
            Else
                ErrorProv.SetError(txtClave, "")
            End If
        End If

        Return True

    End Function

    Private Sub Limpiar_ErrorProv()

        ErrorProv.SetError(txtClave, "")
        ErrorProv.SetError(cstrLoc1, "")
        ErrorProv.SetError(cStrUrl, "")
    End Sub

    Private Function Valida_RegistroCiudad() As Boolean
        If cstrLoc1.Text = "" Then
            Beep()
            ErrorProv.SetError(txtClave, MsgErr(6))
            Return False
        Else
            ErrorProv.SetError(txtClave, "")
        End If

        Return True

    End Function

#End Region

#Region "Metodos de Apoyo para Mensajes ErrorProvider, Tooltips y Otros"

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

    Private Sub Tool_tips()

        ' Chr(13) splits the tooltip over two lines.
        ToolTip1.SetToolTip(txtClave, "Click en boton secundario," & Chr(13) & _
                           "para consultar localizaciones")

    End Sub


    Private Sub Exhibe_mensaje()

        ' Only case 1 stores an answer; case 2 just shows a warning and leaves Respuesta
        ' unchanged.
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select

    End Sub

#End Region

#Region "Metodos opciones del ToolStrip"

    Private Sub ConsultaToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConsultaToolStripButton.Click
        Proceso_consulta_localizaciones()
        If Len(modClaveLoc) <> 0 Then
            txtClave.Text = modClaveLoc
        Else
            modClaveLoc = ""
        End If
        cstrLoc1.Focus()
    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GuardarToolStripButton.Click
        Proceso_grabar()
    End Sub

    ''' <summary>
    ''' Nuevo clears the form through the same path as cancel.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NuevoToolStripButton.Click
        Proceso_cancelar()
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BorrarToolStripButton.Click
        Proceso_borrar()
    End Sub

#End Region


End Class
End Namespace
