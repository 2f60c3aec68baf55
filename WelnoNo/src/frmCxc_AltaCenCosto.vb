Namespace WelnoNo
''' <summary>
''' Form for keeping the cost-centre catalogue: a three-digit code is looked up, and its description
''' is then added, changed or deleted. Each change is followed by a security-log entry.
''' </summary>
Public Class frmCxc_AltaCenCosto
	' Declaración de objetos y variables
	Dim claExhibeLogo As New claseExhibeLogo ' Despliega el logo de la empresa

	' Objetos de ADO
	Dim cnnBDCnt As New SqlClient.SqlConnection() ' Conexión a una base de datos
	Dim cnnBDCntTrans As New SqlClient.SqlConnection() ' Conexión para transacciones
	Dim dapCec As New SqlClient.SqlDataAdapter() ' Adaptador para órdenes de SQL
	Dim cmdCec As New SqlClient.SqlCommand() ' Comando para búsqueda
	Dim darCec As SqlClient.SqlDataReader ' Para explorar tablas
	Dim dasCec As New DataSet() ' Almacena información de tablas en memoria, para consultar

	Dim strCec As String ' Para guardar el comando de SQL
	Dim strDatos As String ' Datos que se van a actualizar
	Dim prmDatos As New List(Of SqlClient.SqlParameter) ' Parámetros del comando que se va a ejecutar
	Dim cmdDatos As New SqlClient.SqlCommand() ' Comando que se va a ejecutar
	Dim bolExisteCec As Boolean ' Bandera para saber si el registro ya existe
	Dim intMensaje As Integer, Respuesta ' Cuadro para exhibir mensaje
	Dim bolError As Boolean ' Error de captura
	Dim strTemporal As String ' Uso general
	Dim MsgErr(10) As String ' Mensajes de error
	Dim intI As Integer ' Contador
	Dim intJ As Integer ' Otro contador más
	Dim claRegSeg As New claseRegistraSeguridad


	Private Sub frmCnt_AltaCenCosto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Inicializa variables y formatos
		modClaveCnt = "" ' Clave del centro o subcentro de costo
		strCec = "" ' Inicializa variable del comando de SQL
		Msg_Error() ' Carga los mensajes de error
		Inicializar_camposTxt() ' Inicializa los campos de captura
		' The description and the action buttons stay disabled until a code has been entered.
		ActivarInactivar_campos(False) ' Inactiva los campos 
		' Ajusta el tamaño del formulario
		Dim oRF As New claseResizeForm
		oRF.ResizeForm(Me, mWidht, mHeight)
		CenterToScreen()
		' Lee logo de la empresa y el icono para el formulario
		Dim appLogo As New claseLogoSierra
		appLogo.clase_ExhibeLogo()
		' A missing logo or icon is ignored so the form still opens.
		Try
			Me.PicLogo.Image = appLogo.clase_picLogo1c
		Catch ex As Exception
		End Try
		Try
			Me.Icon = appLogo.clase_icon
		Catch ex As Exception
		End Try
		txtCc.Focus() ' Lleva el foco al campo
	End Sub


	Private Sub frmCnt_AltaCenCosto_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		Inicializar_camposTxt() ' Inicializa los campos de captura
		txtCc.Focus() ' Lleva el foco al campo
	End Sub

	''' <summary>
	''' The lookup starts as soon as the code reaches MaxLength (3 characters). Typing the third
	''' digit, padding in txtCc_KeyDown, or picking a code in the lookup window all lead here.
	''' </summary>
	Private Sub txtCc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc.TextChanged
		' Ve si termino de capturar la clave
		If Len(txtCc.Text) = txtCc.MaxLength Then
			Proceso_claveCec() ' Procesa la clave del Centro de Costo
			' The code stays locked while its description is edited. Proceso_cancelar unlocks it
			' again.
			txtCc.Enabled = False
			txtDesc.Focus()
			Exit Sub
		End If
	End Sub

	Private Sub txtCc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
	Handles txtCc.KeyDown
		If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
			If Len(txtCc.Text) <> 0 Then
				' Left-pads with zeros to three digits, so "7" becomes "007" and "42" becomes
				' "042". A code already three long is unchanged and raises no new TextChanged.
				txtCc.Text = (StrDup(3 - Len(txtCc.Text), "0")) + txtCc.Text
			Else
				txtCc.Focus()
			End If
			Exit Sub
		End If
	End Sub

	Private Sub txtCc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc.KeyPress
		' Enter, Tab and Escape are swallowed here. Enter is acted on in txtCc_KeyDown.
		If e.KeyChar = ControlChars.Cr Or _
			 e.KeyChar = ControlChars.Tab Or _
			 e.KeyChar = Chr(27) Then e.Handled = True : Exit Sub

		' Only digits and control keys such as Backspace reach the box.
		If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
			e.Handled = True
			Exit Sub
		End If
	End Sub

	Private Sub txtDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp
		' Up or Escape in the description drops the edit and returns to the code.
		If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then Proceso_cancelar() : Exit Sub
	End Sub

	Private Sub cmnuConCatCen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
		' Consulta el archivo de centro de costo
		Dim frmC As New frmCxc_ConsultaCec ' Declara la variable
		frmC.ShowDialog() ' Despliega el formulario
		' Clave del centro de costo
		If modClaveCec = "" Then ' Se ha seleccionado algún registro
			txtCc.Focus() ' No, lleva el foco al campo
		Else
			txtCc.Text = modClaveCec ' Muestra la clave seleccionada
			txtDesc.Focus() ' Lleva el foco al campo
		End If
	End Sub


	' PROCEDIMIENTOS GENERALES

	Private Sub Inicializar_camposTxt()
		' Inicializa campos de captura
		txtCc.Text = "" ' Clave del centro de costo
		txtDesc.Text = "" ' Descripción del centro de costo
		ErrorProv.SetError(txtDesc, "")
	End Sub

	''' <summary>
	''' The Nuevo button also serves as cancel, so it is enabled and disabled together with the edit
	''' fields.
	''' </summary>
	Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
		' Habilita o inhabilita campos de captura, según se requiera
		txtDesc.Enabled = bolValor ' Descripción del centro de costo
		GuardarToolStripButton.Enabled = bolValor ' Acción para grabar
		NuevoToolStripButton.Enabled = bolValor ' Acción para cancelar
		BorrarToolStripButton.Enabled = bolValor ' Acción para borrar
	End Sub

	Private Sub Proceso_claveCec()
		' Examina la clave del centro de costo
		ActivarInactivar_campos(True) ' Habilita los campos de captura
		Leer_CenCosto() ' Encuesta si existe la clave del centro de costo dato
		txtDesc.Focus()
	End Sub

	Private Sub Leer_CenCosto()
		' Prepara la consulta
		Try
			' Reset before the query, so a failed or empty lookup leaves the record treated as new
			' and a save inserts it.
			bolExisteCec = False ' Inicializa la bandera para la existencia del registro
			' Assigned before every Open, because the same connection object is closed and
			' disposed after each use.
			cnnBDCnt.ConnectionString = modstrcnnBDCnt ' Cadena de conexión a la BD de Cnt
			cnnBDCnt.Open() ' Abre la conexión con la BD de Cnt
			strCec = "SELECT * FROM CntCec WHERE CntCec_Clave = @Clave"
			cmdCec = New SqlClient.SqlCommand(strCec, cnnBDCnt)
			cmdCec.Parameters.AddWithValue("@Clave", PreparaStr(txtCc.Text))
			dapCec.SelectCommand = New SqlClient.SqlCommand(strCec, cnnBDCnt)
			darCec = cmdCec.ExecuteReader() ' Selecciona el registro

			If darCec.HasRows Then
				If darCec.Read() = True Then
					' Despliega los campos de la tabla
					Try
						' Column 1 of SELECT * is taken as the description. This relies on the
						' table's column order being code first, then name.
						txtDesc.Text = darCec.GetString(1).Trim()
					Catch ex As Exception
						' Error al leer campo
					End Try
					bolExisteCec = True ' Bandera para ver si el centro de costo ya existe 
				End If
			End If

		Catch ex As Exception
			MessageBox.Show(ex.Message.ToString())
		Finally
			' Libera recursos
			cmdCec.Dispose() ' Libera recursos
			dapCec.Dispose() ' Libera recursos
			If darCec IsNot Nothing Then darCec.Close()
			cnnBDCnt.Close()
			cnnBDCnt.Dispose()
		End Try
	End Sub

	Private Sub Proceso_grabar()
		If Not ValidaDesc() Then txtDesc.Focus() : Exit Sub

		Try
			If bolExisteCec = True Then
				' Existente, modifica
				strCec = "UPDATE CntCec SET CntCec_Nombre = @Nombre" + _
				" WHERE CntCec_Clave = @Clave"
				dapCec.UpdateCommand = New SqlClient.SqlCommand(strCec, cnnBDCnt)
				strDatos = strCec
				prmDatos.Clear()
				prmDatos.Add(New SqlClient.SqlParameter("@Nombre", PreparaStr(txtDesc.Text)))
				prmDatos.Add(New SqlClient.SqlParameter("@Clave", PreparaStr(txtCc.Text)))
				' Actualiza_datos rethrows its error to the Catch below, which shows it. The lines
				' after it run only when the write succeeded.
				Actualiza_datos()
				' "M", "A" and "B" mark modification, addition and deletion for
				' Registra_seguridad.
				strTipo = "M"
				strActividad = "Modificación: Centro de costo, " + txtCc.Text + ", " + txtDesc.Text
				Registra_seguridad()
				Beep()
			Else
				' Nuevo, agrega
				bolExisteCec = True
				' There is no column list, so the values must follow the table's column order:
				' code, then name.
				strCec = "INSERT INTO CntCec VALUES (" + _
				"@Clave" + "," + _
				"@Nombre" + ")"
				dapCec.InsertCommand = New SqlClient.SqlCommand(strCec, cnnBDCnt)
				strDatos = strCec
				prmDatos.Clear()
				prmDatos.Add(New SqlClient.SqlParameter("@Clave", PreparaStr(txtCc.Text)))
				prmDatos.Add(New SqlClient.SqlParameter("@Nombre", PreparaStr(txtDesc.Text)))
				Actualiza_datos()
				strTipo = "A"
				strActividad = "Alta: Centro de costo, " + txtCc.Text + ", " + txtDesc.Text
				Registra_seguridad()
				Beep()
			End If
		Catch ex As Exception
			MessageBox.Show("Error al grabar cliente: " + CStr(Err.Number) + " " + Err.Description, _
			"Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			dapCec.Dispose() ' Libera recursos
		End Try
		' The form is always cleared and returned to the code field after a save, including after
		' an error.
		Proceso_cancelar()
	End Sub

	Private Sub Proceso_cancelar()
		Inicializar_camposTxt()
		ActivarInactivar_campos(False)
		txtCc.Enabled = True
		txtCc.Focus()
	End Sub

	Private Sub Proceso_borrar()
		intMensaje = 1 ' Establece la bandera para activar el caudro para confirmación
		Exhibe_mensaje()
		' The MessageBox result is compared with vbYes. DialogResult.Yes and vbYes share the value
		' 6.
		If Respuesta = vbYes Then ' Confirma si se borra el registro
			Try
				strCec = "DELETE CntCec WHERE CntCec_Clave = @Clave"
				dapCec.DeleteCommand = New SqlClient.SqlCommand(strCec, cnnBDCnt)
				strDatos = strCec
				prmDatos.Clear()
				prmDatos.Add(New SqlClient.SqlParameter("@Clave", PreparaStr(txtCc.Text)))
				Actualiza_datos()
				strTipo = "B"
				strActividad = "Baja: Centro de costo, " + txtCc.Text + ", " + txtDesc.Text
				Registra_seguridad()
				Beep()
			Catch expErr As Exception
				MessageBox.Show(expErr.Message.ToString())
			Finally
				dapCec.Dispose() ' Libera recursos
			End Try
		End If
		Proceso_cancelar()
	End Sub

	''' <summary>
	''' Runs strDatos with prmDatos, both filled by the caller, on a connection opened and closed
	''' within this call.
	''' </summary>
	Private Sub Actualiza_datos()
		' Actualiza datos
		Try
			cnnBDCnt.ConnectionString = modstrcnnBDCnt ' Cadena de conexión a la BD de Cnt
			cnnBDCnt.Open() ' Abre la conexión con la BD de Cnt
			cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCnt)
			' A SqlParameter can belong to only one command. For that reason callers clear
			' prmDatos and build new parameter objects before each call.
			cmdDatos.Parameters.AddRange(prmDatos.ToArray())
			cmdDatos.ExecuteNonQuery() ' Ejecuta lo que se haya solicitado

		Catch ex As Exception
			Throw

		Finally
			cmdDatos.Dispose() ' Libera recursos
			cnnBDCnt.Close()
			cnnBDCnt.Dispose()
		End Try
	End Sub

	Private Sub Msg_Error()
		' Llena los mensajes de error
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
		' Ve si se capturó la descripción
		If txtDesc.Text = "" Or Len(txtDesc.Text) = 0 Or Mid(txtDesc.Text, 1, 1) = " " Then
			Beep()
			ErrorProv.SetError(txtDesc, MsgErr(0)) : Return False
		End If
		ErrorProv.SetError(txtDesc, "") : Return True
	End Function

	''' <summary>
	''' Blank or whitespace-only input becomes DBNull. Any other input is trimmed, so "  Ventas " is
	''' sent as "Ventas".
	''' </summary>
	Private Function PreparaStr(ByVal strValor As String) As Object
		' Prepara el valor de un parámetro de SQL
		' Si se envio una cadena vacia
		If strValor.Trim = "" Then Return DBNull.Value
		Return strValor.Trim
	End Function

	Private Sub Exhibe_mensaje()
		' Presenta un mensaje
		Select Case intMensaje
			Case 1 ' Mensaje para confirmar si se borra el registro
				Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", _
				MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
			Case 2 ' Mensaje para informar que el botón no está habilitado para acciones 
				MessageBox.Show("El registro está relacionado", "Opción no permitida!", _
			MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Select
	End Sub

	Private Sub ConsultaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
		Try
			' Consulta a los Centros de costo
			Dim frmC As New frmCxc_ConsultaCec ' Declara la variable
			frmC.ShowDialog() ' Despliega el formulario
			' Clave del centro de costo
			If modClaveCec = "" Then ' Se ha seleccionado algún registro
				txtCc.Focus() ' No, lleva el foco al campo
			Else
				txtCc.Text = modClaveCec ' Muestra la clave seleccionada
				txtDesc.Focus() ' Lleva el foco al campo
			End If
		Catch expErr As Exception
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
		Proceso_borrar()
	End Sub
End Class
End Namespace
