' Handles the SAT bank key field and the toolbar and menu actions of the bank registration form.
' The key field accepts only digits, and once its text reaches MaxLength, TextChanged looks the
' key up in ChpSatBan. That lookup sets bolExisteBanSat and shows the bank name in lblCveSat.
' Focus moves on to txtNom only when the bank is found. Lookup dialogs hand back their choice
' through values read after ShowDialog returns. The toolbar buttons delegate to the save, clear
' and delete routines, or reset the account and logo fields.
Imports System.Data.SqlClient
Namespace WelnoNo
Partial Public Class frmCxc_AltaBancos
    Inherits System.Windows.Forms.Form

    Private Sub txtCveSat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCveSat.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Nothing compared with an Integer is 0, so this branch runs whenever the field is not
            ' empty.
            If Len(txtCveSat.Text) <> Nothing Then
                ' Left-pads with zeros to three characters, e.g. "7" becomes "007". Changing Text
                ' fires TextChanged, so the lookup runs again if the padded length equals
                ' MaxLength.
                txtCveSat.Text = StrDup(3 - Len(txtCveSat.Text), "0") & txtCveSat.Text
                ' The flag holds the result of the last lookup, so Enter only advances past a key
                ' that was found.
                If bolExisteBanSat Then
                    txtNom.Focus()
                Else
                    txtCveSat.Focus()
                End If
            Else
                txtCveSat.Focus()
            End If
        End If
    End Sub

    Private Sub txtCveSat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCveSat.KeyPress
        ' Enter, Tab and Escape are swallowed so they don't insert or beep. Enter is acted on in
        ' KeyDown.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            ' Digits and control keys such as Backspace pass through. Every other character is
            ' discarded.
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCveSat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCveSat.TextChanged
        ' The database is queried only at full length, so partial keys never trigger a lookup or
        ' an error.
        If Len(txtCveSat.Text) = txtCveSat.MaxLength Then
            Leer_BancoSat()
            If bolExisteBanSat = False Then
                Beep()
                ErrorProv.SetError(txtCveSat, "No existe el banco SAT")
                txtCveSat.Focus()
            Else
                ErrorProv.SetError(txtCveSat, "")
                txtNom.Focus()
            End If
        End If
    End Sub

    Private Sub Leer_BancoSat()
        Try
            ' Reset first, so an empty result or an exception leaves the bank marked as missing.
            bolExisteBanSat = False
            ' Reassigned on each call because the Finally block closes and disposes this
            ' connection.
            cnnBDCntSat.ConnectionString = modstrcnnBDCnt
            cnnBDCntSat.Open()
            strBanSat = "SELECT * FROM ChpSatBan WHERE ChpSatBan_Cve = @Cve"
            cmdBanSat = New SqlCommand(strBanSat, cnnBDCntSat)
            ' The key is passed as a parameter rather than concatenated into the SQL text.
            cmdBanSat.Parameters.AddWithValue("@Cve", txtCveSat.Text)
            dapBanSat.SelectCommand = New SqlCommand(strBanSat, cnnBDCntSat)
            dapBanSat.SelectCommand.Parameters.AddWithValue("@Cve", txtCveSat.Text)
            darBanSat = cmdBanSat.ExecuteReader
            If darBanSat.HasRows = True Then
                If darBanSat.Read = True Then
                    Try
                        ' Shows the second column, trimmed and cut to 17 characters. If reading it
                        ' fails, the label is cleared but the bank still counts as found.
                        lblCveSat.Text = Mid(darBanSat.GetString(1).Trim, 1, 17)
                    Catch ex As Exception
                        lblCveSat.Text = ""
                    End Try
                    bolExisteBanSat = True
                End If
            End If
        Catch exc As Exception
            ' Errors are only displayed, and the flag stays False.
            MessageBox.Show(exc.Message.ToString)
        Finally
            cmdBanSat.Dispose()
            dapBanSat.Dispose()
            ' The reader is closed before the connection it depends on.
            If darBanSat IsNot Nothing Then darBanSat.Close()
            cnnBDCntSat.Close()
            cnnBDCntSat.Dispose()
        End Try
    End Sub

    Private Sub cmsBancosSat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsBancosSat.Click
        Try
            Dim frmFormulario As Form
            frmFormulario = New frmCxc_ConsultarBcoSat
            mTipRep = 1
            frmFormulario.ShowDialog()
            ' An empty key means the dialog closed without a choice, so focus stays on the field.
            If mCveSat = "" Then
                txtCveSat.Focus()
            Else
                ' Setting the text fires TextChanged, which validates the chosen key against the
                ' database.
                txtCveSat.Text = mCveSat
                txtNom.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Performs the same bank lookup as ConsultaToolStripButton, but without exception handling.
    ''' </summary>
    Private Sub mnuConBancos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConBancos.Click
        Dim frmConsulta As Form
        frmConsulta = New frmCxc_ConsultarBancos
        frmConsulta.ShowDialog()
        If modClaveBan = "" Then
            txtBan.Focus()
        Else
            txtBan.Text = modClaveBan
            txtCveSat.Focus()
        End If
    End Sub

    Private Sub ConsultaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultaToolStripButton.Click
        Try
            Dim frmConsulta As Form
            frmConsulta = New frmCxc_ConsultarBancos
            frmConsulta.ShowDialog()
            If modClaveBan = "" Then
                txtBan.Focus()
            Else
                txtBan.Text = modClaveBan
                txtCveSat.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Proceso_grabar()
            ' This is copied only when Proceso_grabar returns normally. Any exception skips it and
            ' is ignored.
            modForCheque = txtForChe.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Proceso_borrar()
    End Sub

    Private Sub CtaCntToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtaCntToolStripButton.Click
        ' Clears the four account segments, then restores the account prompt through
        ' Inicializa_MensajeCuenta.
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""
        Inicializa_MensajeCuenta()
    End Sub

    Private Sub ComDlsToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComDlsToolStripButton.Click
        ' Same reset for the second set of account fields, using its own message routine.
        txtCc1x.Text = ""
        txtcc2x.Text = ""
        txtcc3x.Text = ""
        txtcc4x.Text = ""
        Inicializa_MensajeCuentax()
    End Sub

    Private Sub LogoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoToolStripButton.Click
        ' Removes the logo and clears both the selection and the typed text of the combo.
        PicLogoBanco.Image = Nothing
        cmbBan.SelectedItem = Nothing
        cmbBan.Text = ""
    End Sub

End Class
End Namespace
