Imports System.Data.SqlClient
Namespace WelnoNo
''' <summary>
''' Adds an account to the chart of accounts (CntCat). The key is typed in up to four groups of
''' four digits and stored spaced, "nnnn nnnn nnnn nnnn", as the account lookups read it. A
''' subaccount needs its upper account in the catalogue.
''' </summary>
Public Class frmcxc_AltaCtaContab
    ''' <summary>
    ''' One connection object serves both Existe_Cuenta and Proceso_grabar. Each of them sets
    ''' ConnectionString before Open, because the previous call closes and disposes the connection
    ''' in its Finally block.
    ''' </summary>
    Dim cnnBDCnt As New SqlConnection()
    Dim cmdCta As New SqlCommand()
    Dim darCta As SqlDataReader
    Dim strCta As String
    ''' <summary>
    ''' Arma_Cuenta fills this spaced key, and ValidaCampos and Proceso_grabar read it afterwards.
    ''' Saving therefore depends on ValidaCampos having run Arma_Cuenta first.
    ''' </summary>
    Dim strCtaContab As String
    ''' <summary>
    ''' Msg_Error fills slots 0 to 3 when the form loads; the other slots stay empty.
    ''' </summary>
    Dim MsgErr(10) As String

    Private Sub frmcxc_AltaCtaContab_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The messages must be in place before any validation can show them through ErrorProv.
        Msg_Error()
        Inicializar_camposTxt()
        Dim objResize As New claseResizeForm
        objResize.ResizeForm(Me, mWidht, mHeight)
        Me.CenterToScreen()

        Dim objSistLogo As New claseLogoSierra
        objSistLogo.clase_ExhibeLogo()
        ' The logo and the icon sit in separate Try blocks, so a failure loading one still lets
        ' the other load and the form open.
        Try
            Me.PicLogo.Image = objSistLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = objSistLogo.clase_icon
        Catch ex As Exception
        End Try
        txtCc1.Focus()
    End Sub

    Private Sub txtCc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress, txtCc2.KeyPress, txtCc3.KeyPress, txtCc4.KeyPress
        ' Only digits and control keys such as Backspace reach the boxes.
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged, txtCc2.TextChanged, txtCc3.TextChanged, txtCc4.TextChanged
        ' A full group of four digits moves on to the next box.
        If Len(CType(sender, TextBox).Text) = 4 Then
            ' The move follows the tab order with wrapping. The jump happens as soon as the fourth
            ' digit arrives, whether it was typed or pasted.
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub Inicializar_camposTxt()
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""
        txtDesc.Text = ""
        ErrorProv.SetError(txtCc1, "")
        ErrorProv.SetError(txtDesc, "")
    End Sub

    ''' <summary>
    ''' Joins the filled groups with one space. Returns False when a group is not four digits or a
    ''' group follows an empty one.
    ''' </summary>
    Private Function Arma_Cuenta() As Boolean
        ' Once a box is empty, any later filled box rejects the key. For example, "1105", "",
        ' "0001" returns False, while "1105", "0001", "", "" gives "1105 0001".
        Dim bolVacio As Boolean = False
        strCtaContab = ""
        For Each txtGrupo As TextBox In New TextBox() {txtCc1, txtCc2, txtCc3, txtCc4}
            If txtGrupo.Text = "" Then
                bolVacio = True
            ElseIf bolVacio Or Len(txtGrupo.Text) <> 4 Then
                Return False
            ElseIf strCtaContab = "" Then
                strCtaContab = txtGrupo.Text
            Else
                strCtaContab = strCtaContab & " " & txtGrupo.Text
            End If
        Next
        ' With all four boxes empty the key stays "", so the function returns False.
        Return strCtaContab <> ""
    End Function

    Private Function Existe_Cuenta(ByVal strCuenta As String) As Boolean
        Existe_Cuenta = False
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strCta = "SELECT * FROM CntCat WHERE CntCat_Clave = @Clave"
            cmdCta = New SqlCommand(strCta, cnnBDCnt)
            cmdCta.Parameters.AddWithValue("@Clave", strCuenta)
            darCta = cmdCta.ExecuteReader()
            ' Only the presence of a row matters; the reader is closed in Finally. On an exception
            ' the message is shown and False is returned, so a lookup failure counts as "not
            ' found".
            Existe_Cuenta = darCta.HasRows
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If darCta IsNot Nothing Then darCta.Close()
            cmdCta.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Function

    Private Function ValidaCampos() As Boolean
        If Not Arma_Cuenta() Then
            Beep()
            ErrorProv.SetError(txtCc1, MsgErr(1))
            txtCc1.Focus()
            Return False
        End If
        If Existe_Cuenta(strCtaContab) Then
            Beep()
            ErrorProv.SetError(txtCc1, MsgErr(2))
            txtCc1.Focus()
            Return False
        End If
        ' "1105 0001 0002" hangs from "1105 0001", which must already be in the catalogue.
        If Len(strCtaContab) > 4 AndAlso Not Existe_Cuenta(Mid(strCtaContab, 1, Len(strCtaContab) - 5)) Then
            Beep()
            ErrorProv.SetError(txtCc1, MsgErr(3) & " " & Mid(strCtaContab, 1, Len(strCtaContab) - 5))
            txtCc1.Focus()
            Return False
        End If
        ' The key is fully checked before the description. Key errors therefore show first, and
        ' the key marker is cleared only after all three key checks pass.
        ErrorProv.SetError(txtCc1, "")

        If txtDesc.Text.Trim = "" Then
            Beep()
            ErrorProv.SetError(txtDesc, MsgErr(0))
            txtDesc.Focus()
            Return False
        End If
        ErrorProv.SetError(txtDesc, "")
        Return True
    End Function

    Private Sub Proceso_grabar()
        ' Validation opens the connection up to twice, once per Existe_Cuenta call, before the
        ' insert opens it again.
        If ValidaCampos() = False Then
            Exit Sub
        End If
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            strCta = "INSERT INTO CntCat (CntCat_Clave, CntCat_Nombre) VALUES (@Clave, @Nombre)"
            cmdCta = New SqlCommand(strCta, cnnBDCnt)
            cmdCta.Parameters.AddWithValue("@Clave", strCtaContab)
            cmdCta.Parameters.AddWithValue("@Nombre", txtDesc.Text.Trim)
            cmdCta.ExecuteNonQuery()

            ' strTipo and strActividad are set just before Registra_seguridad, which takes no
            ' arguments. The log entry is written only after the insert succeeds.
            strTipo = "A"
            strActividad = "Alta: Cuenta contable, " & strCtaContab & ", " & txtDesc.Text.Trim
            Registra_seguridad()
            Beep()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCta.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        ' The fields are cleared whether the insert succeeded or failed, but not when validation
        ' stopped the save.
        Proceso_cancelar()
    End Sub

    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        txtCc1.Focus()
    End Sub

    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "Capture la cuenta en grupos de 4 dígitos"
        MsgErr(2) = "La cuenta ya existe"
        MsgErr(3) = "No existe la cuenta superior"
    End Sub

    ''' <summary>
    ''' Any exception that Proceso_grabar does not catch itself ends here, with no message shown.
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
End Class
End Namespace
